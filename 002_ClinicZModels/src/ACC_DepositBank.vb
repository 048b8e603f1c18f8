' Describes the bank-deposit table to the shared MVC_Classes framework. The constructor sets the
' table, key, caption expression, form name and category. Each property is a V_Object column
' descriptor that gives a database name, a display caption, a type or a linked Table_Type, and a
' list visibility. VB runs these property initializers before the constructor body, so the columns
' already exist when the Z_ settings are assigned.
Imports ERP.Public
Imports ERP.Public.EMVC

Public Class ACC_DepositBank
    Inherits MVC_Classes

    Sub New()
        Me.Z_Type = Table_Type.ACC_DepositBank
        Me.Z_Caption = "واریز به بانک"
        Me.Z_Name_Table = "ACC_DepositBank"
        Me.Z_Name_PK = "Code_DepositBank"
        ' Z_Name_Caption is an SQL expression rather than fixed text. Ltrim turns the integer key
        ' into text and + appends it, so the row with Code_DepositBank 15 shows the quoted prefix
        ' followed by 15. The column named here must match Z_Name_PK.
        Me.Z_Name_Caption = "'واریز شماره ' + Ltrim(Code_DepositBank)"
        Me.Z_Name_Form = "Form_ACC_DepositBank"
        Me.IS_Print = True
        Me.Z_Category = Category.ACC
    End Sub
    Public Property Code_DepositBank As New V_Object("Code_DepositBank", "کد واریز به بانک", V_Object.DataType.Integer_, , True, V_Object.List_View_Type.Visible)
    ''' <summary>
    ''' Linked columns use the other V_Object overload, which names the related table by Table_Type
    ''' instead of taking a length. Code_User and Code_Branch follow the same form.
    ''' </summary>
    Public Property Code_Bank As New V_Object("Code_Bank", "کد بانک", True, Table_Type.ACC_Bank, V_Object.List_View_Type.Visible, True, V_Object.DataType.String_)
    Public Property Date_DepositBank As New V_Object("Date_DepositBank", "تاریخ", V_Object.DataType.PersianDate, , True, V_Object.List_View_Type.Visible)
    Public Property Price_Cash As New V_Object("Price_Cash", "مبلغ واریزی", V_Object.DataType.Money, , True, V_Object.List_View_Type.Visible)
    Public Property FishNum As New V_Object("FishNum", "شماره فیش", V_Object.DataType.String_, 10, True, V_Object.List_View_Type.Visible)
    Public Property ShortDescription As New V_Object("ShortDescription", "توضیحات کوتاه", V_Object.DataType.String_, 20000, False, V_Object.List_View_Type.Visible)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.Bool, , True, V_Object.List_View_Type.Invisible)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.DateTime, , True, V_Object.List_View_Type.Invisible)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.DateTime, , True, V_Object.List_View_Type.Invisible)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Invisible, False, V_Object.DataType.String_)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.String_, 50, True, V_Object.List_View_Type.Invisible)
    Public Property Code_Branch As New V_Object("Code_Branch", "کد کلینیک", True, Table_Type.S_Branch, V_Object.List_View_Type.Invisible, True, V_Object.DataType.String_)
End Class

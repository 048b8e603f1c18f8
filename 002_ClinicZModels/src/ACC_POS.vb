' Describes the bank POS terminal table for the shared model framework. The constructor sets the
' inherited table name, key, caption column, form and ACC category. Each property declares one
' column by database name, Persian label, type, size, flag and list visibility.
Imports ERP.Public.EMVC

Public Class ACC_POS
    Inherits MVC_Classes

    Public Sub New()
        Z_Type = Table_Type.ACC_POS
        Z_Caption = "POS بانکی"
        Z_Name_Table = "ACC_POS"
        Z_Name_PK = "Code_POS"
        Z_Name_Caption = "Name_POS"
        Z_Name_Form = "Form_ACC_POS"
        Z_Category = category.ACC
    End Sub
    Public Property Code_POS As New V_Object("Code_POS", "کد POS", V_Object.DataType.Int, 0, True, V_Object.List_View_Type.Show)
    Public Property Name_POS As New V_Object("Name_POS", "نام POS", V_Object.DataType.Str, 100, True, V_Object.List_View_Type.Show)
    Public Property IP_POS As New V_Object("IP_POS", "IP POS", V_Object.DataType.Str, 50, False, V_Object.List_View_Type.Show)
    Public Property ShortDescription As New V_Object("ShortDescription", "توضیحات کوتاه", V_Object.DataType.Str, 20000, False, V_Object.List_View_Type.Hide)
    ''' <summary>
    ''' Uses the Table_Type overload to tie each terminal to a row of ACC_Bank, whose key column is
    ''' also named Code_Bank. The trailing True matches the extra argument given to Code_Branch in
    ''' ACC_Bank.
    ''' </summary>
    Public Property Code_Bank As New V_Object("Code_Bank", "حساب بانکی", True, Table_Type.ACC_Bank, V_Object.List_View_Type.Hide, True)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.Bol, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.Dat, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.Dat, 0, True, V_Object.List_View_Type.Hide)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Hide)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.Str, 50, True, V_Object.List_View_Type.Hide)
    Public Property Code_Branch As New V_Object("Code_Branch", "کد کلینیک", False, Table_Type.S_Branch, V_Object.List_View_Type.Hide, True)

End Class

' Describes the payment-return table to MVC_Classes in the same way as the deposit model: the
' constructor supplies the table, key, caption expression, form and category, and the properties
' are V_Object column descriptors. Each return links by Table_Type to a reservation, session,
' cashier, user and branch. One virtual column, Name_Cashier, has a correlated subquery as its
' database name, built from ACC_Cashier metadata rather than a stored field.
Imports ERP.Public
Imports ERP.Public.EMVC

Public Class ACC_PaymentReturn
    Inherits MVC_Classes

    Sub New()
        Me.Z_Type = Table_Type.ACC_PaymentReturn
        Me.Z_Caption = "برگشت وجه"
        Me.Z_Name_Table = "ACC_PaymentReturn"
        Me.Z_Name_PK = "Code_PaymentReturn"
        ' This uses the same SQL caption pattern. Ltrim converts Code_PaymentReturn to text, so
        ' return 7 shows the quoted prefix followed by 7.
        Me.Z_Name_Caption = "'رسید شماره ' + Ltrim(Code_PaymentReturn)"
        Me.Z_Name_Form = "form_ACC_PaymentReturn"
        Me.IS_Identity = True
        Me.Z_Category = Category.ACC
    End Sub

    Public Property Code_PaymentReturn As New V_Object("Code_PaymentReturn", "کد رسید برگشت", V_Object.DataType.Integer_, , True, V_Object.List_View_Type.Visible)
    Public Property Date_PaymentReturn As New V_Object("Date_PaymentReturn", "تاریخ", V_Object.DataType.PersianDate, , True, V_Object.List_View_Type.Visible)
    ''' <summary>
    ''' The linked lookup here comes from the Noe_Child enum rather than a plain number,
    ''' and no DataType argument is passed.
    ''' </summary>
    Public Property Code_SL_Return As New V_Object("Code_SL_Return", "علت برگشت", True, Noe_Child.SL_Return, V_Object.List_View_Type.Visible)
    Public Property PriceReturn As New V_Object("PriceReturn", "مبلغ", V_Object.DataType.Money, , True, V_Object.List_View_Type.Visible)
    Public Property Code_Reservation As New V_Object("Code_Reservation", "کد رزرو", False, Table_Type.C_Reservation, V_Object.List_View_Type.Visible, True, V_Object.DataType.String_)
    Public Property Code_Session As New V_Object("Code_Session", "کد جلسه", False, Table_Type.C_Session, V_Object.List_View_Type.Visible, True, V_Object.DataType.String_)
    Public Property Code_Cashier As New V_Object("Code_Cashier", "کد صندوق", True, Table_Type.ACC_Cashier, V_Object.List_View_Type.Invisible, True, V_Object.DataType.String_)
    ''' <summary>
    ''' String.Format fills in the subquery. {0} is the cashier name column and {1} the cashier
    ''' table, both read from new ACC_Cashier instances. {2} is Table_TMP, used as the outer table
    ''' alias, and {3} is Code_Cashier.DB_Name, used on both sides of the match with alias F2. This
    ''' initializer reads Code_Cashier, so it must stay below that declaration, because VB runs
    ''' initializers in order. Two ACC_Cashier objects are created for every ACC_PaymentReturn.
    ''' </summary>
    Public Property Name_Cashier As New V_Object(String.Format("(Select {0} From {1} F2 Where {2}.{3}= F2.{3})", New ACC_Cashier().Fame_Cashier.DB_Name, New ACC_Cashier().Z_Name_Table, Table_TMP, Code_Cashier.DB_Name), "صندوق", V_Object.DataType.String_, 50, True, V_Object.List_View_Type.Virtual)
    Public Property DescriptionReturn As New V_Object("DescriptionReturn", "توضیحات", V_Object.DataType.String_, 500, False, V_Object.List_View_Type.Invisible)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.Bool, , True, V_Object.List_View_Type.Invisible)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.DateTime, , True, V_Object.List_View_Type.Invisible)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.DateTime, , True, V_Object.List_View_Type.Invisible)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Invisible, False, V_Object.DataType.String_)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.String_, 50, True, V_Object.List_View_Type.Invisible)
    Public Property Code_Branch As New V_Object("Code_Branch", "کد کلینیک", False, Table_Type.S_Branch, V_Object.List_View_Type.Invisible, True, V_Object.DataType.String_)
End Class

' Describes the bank-account table to the shared model framework. The constructor fills inherited
' settings that name the table, its key column, its caption column and its form, marks the table
' editable and files it under the ACC category. Each property is a column descriptor built from a
' database name, a Persian label, a data type, a size, a flag and a list-view visibility. The
' Table_Type overloads link a column to another table.
Imports ERP.Public.EMVC

Public Class ACC_Bank
    Inherits MVC_Classes

    Public Sub New()
        Z_Type = Table_Type.ACC_Bank
        Z_Caption = "حساب بانکی"
        Z_Name_Table = "ACC_Bank"
        ' Must equal the database name of Code_Bank below, just as the caption setting must match
        ' Name_Bank, or the two no longer point at real columns.
        Z_Name_PK = "Code_Bank"
        Z_Name_Caption = "Name_Bank"
        Z_Name_Form = "Form_ACC_Bank"
        IS_Editable = True
        Z_Category = category.ACC
    End Sub

    Public Property Code_Bank As New V_Object("Code_Bank", "کد حساب بانکی", V_Object.DataType.Int, 0, True, V_Object.List_View_Type.Show)
    Public Property SN_Bank As New V_Object("SN_Bank", "شماره حساب", V_Object.DataType.Str, 20, True, V_Object.List_View_Type.Show)
    Public Property Name_Bank As New V_Object("Name_Bank", "نام حساب بانکی", V_Object.DataType.Str, 100, True, V_Object.List_View_Type.Show)
    Public Property ShortDescription As New V_Object("ShortDescription", "توضیحات کوتاه", V_Object.DataType.Str, 20000, False, V_Object.List_View_Type.Hide)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.Bol, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.Dat, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.Dat, 0, True, V_Object.List_View_Type.Hide)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Hide)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.Str, 50, True, V_Object.List_View_Type.Hide)
    Public Property Code_Branch As New V_Object("Code_Branch", "کد کلینیک", False, Table_Type.S_Branch, V_Object.List_View_Type.Show, True)


End Class

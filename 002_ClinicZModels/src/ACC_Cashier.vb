' Describes the cashier table in the same way as the other ACC models. The constructor sets the
' inherited table settings, and each property declares one column with its label, type, size, flag
' and list visibility. IS_Editable is not set here, so it keeps whatever value the base class
' gives it.
Imports ERP.Public.EMVC

Public Class ACC_Cashier
    Inherits MVC_Classes

    Public Sub New()
        Z_Type = Table_Type.ACC_Cashier
        Z_Caption = "صندوق"
        Z_Name_Table = "ACC_Cashier"
        Z_Name_PK = "Code_Cashier"
        ' Not a single column but an expression joining Name_Cashier and Fame_Cashier with one
        ' space, so a first name and a last name show as one caption. Renaming either column means
        ' updating this text as well.
        Z_Name_Caption = "Name_Cashier + ' ' + Fame_Cashier"
        Z_Name_Form = "Form_ACC_Cashier"
        Z_Category = category.ACC
    End Sub

    Public Property Code_Cashier As New V_Object("Code_Cashier", "کد صندوق", V_Object.DataType.Int, 0, True, V_Object.List_View_Type.Show)
    Public Property Name_Cashier As New V_Object("Name_Cashier", "نام", V_Object.DataType.Str, 50, False, V_Object.List_View_Type.Show)
    Public Property Fame_Cashier As New V_Object("Fame_Cashier", "نام خانوادگی", V_Object.DataType.Str, 50, True, V_Object.List_View_Type.Show)
    Public Property Price_Min As New V_Object("Price_Min", "حداقل موجودی", V_Object.DataType.Num, 0, True, V_Object.List_View_Type.Show)
    Public Property Price_Max As New V_Object("Price_Max", "حداکثر موجودی", V_Object.DataType.Num, 0, True, V_Object.List_View_Type.Show)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.Bol, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.Dat, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.Dat, 0, True, V_Object.List_View_Type.Hide)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Hide)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.Str, 50, True, V_Object.List_View_Type.Hide)
    Public Property Code_Branch As New V_Object("Code_Branch", "کد کلینیک", True, Table_Type.S_Branch, V_Object.List_View_Type.Hide)


End Class

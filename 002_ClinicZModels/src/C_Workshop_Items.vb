' Lists the attendees of a workshop, one row per customer. Rows are keyed by the identity
' ID_Workshop and tied back to C_Workshop through Code_Workshop. The table shares Form_C_Workshop
' with the workshop itself.
Imports ERP.Public
Imports ERP.Public.EMVC
Public Class C_Workshop_Items : Inherits MVC_Classes
    Public Sub New()
        Z_Type = Table_Type.C_Workshop_Items
        Z_Caption = "مدعوین کلاس"
        Z_Name_Table = "C_Workshop_Items"
        Z_Name_PK = "ID_Workshop"
        ' The caption is a SQL expression rather than a column name. For Code_Workshop 12 it
        ' renders as 'کلاس 12'.
        Z_Name_Caption = "'کلاس ' + Ltrim(" & "Code_Workshop" & ") "
        Z_Name_Form = "Form_C_Workshop"
        Z_Category = Category.Clinic
        IS_Identity = True
        IS_UserList = False
        Z_Name_TMP = "C_Workshop_Items_TMP"
    End Sub
    Property ID_Workshop As New V_Object("ID_Workshop", "کد", EMVC.V_Object.DataType.V_Decimal, 0, True, V_Object.List_View_Type.Normal)
    Property Code_Workshop As New V_Object("Code_Workshop", "کد کلاس", True, Table_Type.C_Workshop, V_Object.List_View_Type.Primary_Key, False, V_Object.DataType.V_Varchar)
    Property Code_Customer As New V_Object("Code_Customer", "کد مراجع", False, Table_Type.C_Customer, V_Object.List_View_Type.Primary_Key, True, V_Object.DataType.V_Varchar)

    ''' <summary>
    ''' Looks up the customer's last name from C_Customer by Code_Customer, using the same subquery
    ''' pattern as Name_Consultant in C_Workshop.
    ''' </summary>
    Property Name_Customer As New V_Object($"(Select {New C_Customer().LastName.DB_Name} From {New C_Customer().Z_Name_Table} F2 Where {Table_TMP}.{Code_Customer.DB_Name}= F2.{Code_Customer.DB_Name})", "مراجع", V_Object.DataType.V_String, 50, True, V_Object.List_View_Type.Speciall_1)
    Property NEWID_Reserv As New EMVC.V_Object("NEWID_Reserv", "NEWID_Reserv")
End Class

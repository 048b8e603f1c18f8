' Describes the waiting-list table to the MVC_Classes framework. The constructor sets the table,
' key, caption, form and category metadata. Each property is a V_Object that pairs a column name
' with its Persian caption, data type, size and list-view role. Name_Consultant is SQL subquery
' text that fetches a value for each row, not a stored column.
Imports ERP.Public
Imports ERP.Public.EMVC
Public Class C_Waiting_List : Inherits MVC_Classes
    Public Sub New()
        Z_Type = Table_Type.C_Waiting_List
        Z_Caption = "لیست انتظار"
        Z_Name_Table = "C_Waiting_List"
        Z_Name_PK = "Code_Waiting_List"
        Z_Name_Caption = "Name_Waiting_List"
        Z_Name_Form = "Form_C_Waiting_List"
        ' IS_Identity marks Code_Waiting_List as an identity key. C_Workshop leaves this flag at
        ' the base-class value.
        IS_Identity = True
        Z_Category = Category.Clinic
    End Sub

    Property Code_Waiting_List As New V_Object("Code_Waiting_List", "کد انتظار", V_Object.DataType.V_Decimal, 0, True, V_Object.List_View_Type.Normal)
    Property Date_Waiting_List As New V_Object("Date_Waiting_List", "تاریخ ثبت", V_Object.DataType.V_Date, 10, True, V_Object.List_View_Type.Normal)
    ''' <summary>
    ''' Code_Consultant links to the consultant table through Table_Type.C_Consultant.
    ''' Name_Consultant below reads this property's DB_Name. VB runs property initializers in
    ''' declaration order, so this property must stay above that one, or it would still be Nothing
    ''' when that one is built.
    ''' </summary>
    Property Code_Consultant As New V_Object("Code_Consultant", "کد مشاور", True, Table_Type.C_Consultant, V_Object.List_View_Type.Primary_Key, True, V_Object.DataType.V_Varchar)

    ''' <summary>
    ''' The column name is a correlated subquery. It selects C_Consultant's LastName column from
    ''' that table under the alias F2, matching F2.Code_Consultant to the outer row's
    ''' Code_Consultant through Table_TMP. For a row with Code_Consultant '7' it returns consultant
    ''' 7's last name, or NULL if no row matches.
    ''' </summary>
    Property Name_Consultant As New V_Object($"(Select {New C_Consultant().LastName.DB_Name} From {New C_Consultant().Z_Name_Table} F2 Where {Table_TMP}.{Code_Consultant.DB_Name}= F2.{Code_Consultant.DB_Name})", "مشاور", V_Object.DataType.V_String, 50, True, V_Object.List_View_Type.Speciall_1)

    Property Code_SL_Type As New V_Object("Code_SL_Type", "نوع درخواست", True, Noe_Child.SL_Type, V_Object.List_View_Type.Normal)
    Property FirstName As New V_Object("FirstName", "نام", V_Object.DataType.V_String, 50, True, V_Object.List_View_Type.Normal)
    Property LastName As New V_Object("LastName", "نام خانوادگی", V_Object.DataType.V_String, 50, False, V_Object.List_View_Type.Normal)
    Property Gender As New V_Object("Gender", "جنسیت", V_Object.DataType.V_TinyINT, 1, True, V_Object.List_View_Type.Primary_Key)
    Property Mobile As New V_Object("Mobile", "همراه", V_Object.DataType.V_Char, 11, False, V_Object.List_View_Type.Primary_Key)
    Property Description As New V_Object("Description", "توضیحات", V_Object.DataType.V_String, 500, False, V_Object.List_View_Type.Primary_Key)
    Property Code_Online As New V_Object("Code_Online", "کد آنلاین", V_Object.DataType.V_Decimal, 1, False, V_Object.List_View_Type.Normal)

    Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.V_TinyINT, 0, True, V_Object.List_View_Type.Primary_Key)
    Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.V_Time, 0, True, V_Object.List_View_Type.Primary_Key)
    Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.V_Time, 0, True, V_Object.List_View_Type.Primary_Key)
    Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Primary_Key, False, V_Object.DataType.V_Varchar)
    Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.V_String, 50, True, V_Object.List_View_Type.Primary_Key)
    Property Code_Branch As New V_Object("Code_Branch", "کد کلینیک", False, Table_Type.S_Branch, V_Object.List_View_Type.Primary_Key, True, V_Object.DataType.V_Varchar)

End Class

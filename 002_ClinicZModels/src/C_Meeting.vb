' Describes the meeting table to the MVC_Classes base. The constructor sets its table, key,
' caption column, form and category, and each property is a V_Object column descriptor built when
' the object is created. Most descriptors map a stored column, and some point at another
' Table_Type or a Noe_Child list. Name_Consultant instead carries a SQL subquery that fetches the
' consultant's last name for each row.
Imports ERP.Public
Imports ERP.Public.EMVC
Imports ERP.Public.EMVC.V_Object

Public Class C_Meeting
    Inherits MVC_Classes
    Sub New()

        Z_Type = Table_Type.C_Meeting
        Z_Caption = "قرار ملاقات"

        Z_Name_Table = "C_Meeting"
        Z_Name_PK = "Code_Meeting"
        Z_Name_Caption = "Name_Meeting"
        Z_Name_Form = "Form_C_Meeting"
        Z_Category = Category.Clinic
    End Sub

    Public Property Code_Meeting As New V_Object("Code_Meeting", "کد قرار ملاقات", DataType.CodeDefault, 0, True, List_View_Type.IS_Master)
    ''' <summary>
    ''' The database column is Date_C_Meeting, not the property name, so any SQL built from DB_Name
    ''' uses that spelling.
    ''' </summary>
    Public Property Date_Meeting As New V_Object("Date_C_Meeting", "تاریخ قرار ملاقات", DataType.Date, 10, True, List_View_Type.IS_Master)
    Public Property Code_User_Meeting As New V_Object("Code_User_Meeting", "کد همکار", False, Table_Type.S_User_Setting, List_View_Type.SYS1, False)
    Public Property Code_Consultant As New V_Object("Code_Consultant", "کد مشاور", False, Table_Type.C_Consultant, List_View_Type.SYS1, data_Type:=DataType.Int64)
    ''' <summary>
    ''' Instance initializers run in declaration order, so Code_Consultant above is already built
    ''' when this subquery reads its DB_Name; moving it below would break the string. The subquery
    ''' aliases C_Consultant as F2 and correlates on Table_TMP, so it yields one last name per
    ''' meeting row, or NULL when no consultant matches.
    ''' </summary>
    Public Property Name_Consultant As New V_Object(
        $"(Select {New C_Consultant().LastName.DB_Name} From {New C_Consultant().Z_Name_Table} F2 Where {Table_TMP}.{Code_Consultant.DB_Name}= F2.{Code_Consultant.DB_Name})",
                                                    "نام مشاور", , 50, True, List_View_Type.ADD_Red)
    Public Property Start_Time As New V_Object("Start_Time", "ساعت شروع", DataType.Time, 0, , List_View_Type.SYS1)
    Public Property End_Time As New V_Object("End_Time", "ساعت اتمام", DataType.Time, 0, , List_View_Type.SYS1)
    Public Property Description As New V_Object("Description", "موضوع قرار ملاقات", , 200, True, List_View_Type.IS_Master)
    Public Property Code_SL_Meeting As New V_Object("Code_SL_Meeting", "نوع قرار", True, Noe_Child.SL_Meeting, List_View_Type.IS_Master)
    Public Property Location_ADD As New V_Object("Location_ADD", "آدرس قرار ملاقات", , 100, , List_View_Type.SYS1)
    Public Property Urgency As New V_Object("Urgency", "فوریت", DataType.Enum_, 0, , List_View_Type.SYS1)
    Public Property Result As New V_Object("Result", "نتیجه قرار", DataType.Enum_, 0, , List_View_Type.SYS1)
    Public Property Status As New V_Object("Status", "وضعیت", DataType.Enum_, 0, , List_View_Type.SYS1)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", DataType.Time, 0, , List_View_Type.SYS1)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", DataType.Time, 0, , List_View_Type.SYS1)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, List_View_Type.SYS1, False)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", , 50, , List_View_Type.SYS1)
    Public Property Code_Branch As New V_Object("Code_Branch", "کد کلینیک", False, Table_Type.S_Branch, List_View_Type.SYS1, data_Type:=DataType.Int64)

End Class

' Models the child rows of a work-hour schedule: each row links to a C_WorkHour_List, holds a
' DayWeek value and a Code_SL_WorkHour list entry, and uses the parent's form name.
Imports ERP.Public
Imports ERP.Public.EMVC
Imports ERP.Public.EMVC.V_Object

Public Class C_WorkHour_List_Items

    Inherits MVC_Classes

    Sub New()
        Z_Type = Table_Type.C_WorkHour_List_ITems
        Z_Caption = "ساعت کاری مشاوران"

        Z_Name_Table = "C_WorkHour_List_Items"
        Z_Name_PK = "ID_Session"
        ' This caption is a SQL expression, not a column name. Ltrim turns the numeric parent code
        ' into text so it can be concatenated.
        Z_Name_Caption = "'جلسه ' + Ltrim(Code_WorkHour_List) "
        Z_Name_Form = "Form_C_WorkHour_List"
        IS_UserList = False
        Z_Category = Category.Clinic
    End Sub
    Public Property ID_Session As New V_Object("ID_Session", "کد", DataType.CodeDefault, 0, True, List_View_Type.IS_Master)
    Public Property Code_WorkHour_List As New V_Object("Code_WorkHour_List", "کد برنامه", True, Table_Type.C_WorkHour_List, List_View_Type.SYS1, False)
    Public Property DayWeek As New V_Object("DayWeek", "روز هفته", DataType.Enum_, 0, True, List_View_Type.IS_Master)
    Public Property Code_SL_WorkHour As New V_Object("Code_SL_WorkHour", "ساعت کاری", True, Noe_Child.SL_WorkHour, List_View_Type.IS_Master)

End Class

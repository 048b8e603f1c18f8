' Models a consultant's weekly work-hour schedule header on MVC_Classes, with an identity key and
' the same per-row consultant last-name subquery as the meeting model. Two helpers return SQL
' text. One asks a database function for the hour items of a given schedule and weekday. The other
' finds the week start that a new schedule for one consultant should use.
Imports ERP.Public
Imports ERP.Public.EMVC
Imports ERP.Public.EMVC.V_Object

Public Class C_WorkHour_List
    Inherits MVC_Classes

    Sub New()
        Z_Type = Table_Type.C_WorkHour_List
        Z_Caption = "ساعت کاری مشاوران"
        Z_Name_Table = "C_WorkHour_List"
        Z_Name_PK = "Code_WorkHour_List"
        Z_Name_Caption = "Name_WorkHour_List"
        Z_Name_Form = "Form_C_WorkHour_List"
        Z_Name_PK_Caption = "کد برنامه"
        IS_Identity = True
        Z_Category = Category.Clinic
    End Sub

    Public Property Code_WorkHour_List As New V_Object("Code_WorkHour_List", "کد برنامه", DataType.CodeDefault, 0, True, List_View_Type.IS_Master)
    Public Property Date_WorkHour_List As New V_Object("Date_WorkHour_List", "اول هفته", DataType.Date, 10, True, List_View_Type.IS_Master)
    Public Property Date_WorkHour As New V_Object("Date_WorkHour", "تاریخ میلادی", DataType.Time, 0, , List_View_Type.SYS1)
    Public Property Code_Consultant As New V_Object("Code_Consultant", "کد مشاور", True, Table_Type.C_Consultant, List_View_Type.SYS1, data_Type:=DataType.Int64)
    Public Property Name_Consultant As New V_Object(
        $"(Select {New C_Consultant().LastName.DB_Name} From {New C_Consultant().Z_Name_Table} F2 Where {Table_TMP}.{Code_Consultant.DB_Name}= F2.{Code_Consultant.DB_Name})",
        "مشاور", , 50, True, List_View_Type.ADD_Red)
    Public Property Status As New V_Object("Status", "وضعیت", DataType.Enum_, 0, , List_View_Type.SYS1)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", DataType.Time, 0, , List_View_Type.SYS1)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", DataType.Time, 0, , List_View_Type.SYS1)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, List_View_Type.SYS1, False)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", , 50, , List_View_Type.SYS1)
    Public Property Code_Branch As New V_Object("Code_Branch", "کد کلینیک", False, Table_Type.S_Branch, List_View_Type.SYS1, data_Type:=DataType.Int64)

    Public Function SQL_List_WorkHours(Code_WorkHour_List As Int64, DayWeek As Integer)
        ' Both arguments are interpolated straight into the text, so 12 and 3 give Select
        ' dbo.Get_List_WorkHour_Items(12,3,0). With no declared return type, the function returns
        ' Object.
        Return $"Select dbo.Get_List_WorkHour_Items({Code_WorkHour_List},{DayWeek},0)"
    End Function

    Public Function SQL_Last_FirstWeekDay()
        ' The caller must bind @Code_Consultant. The left join keeps a consultant with no
        ' schedules, so MAX is NULL and the fallback applies; otherwise the result is one week
        ' after the latest Date_WorkHour. The fallback adds datediff(week,0,today) weeks to day
        ' -1, a Sunday, giving this week's Sunday, then steps back one day to Saturday; on a
        ' Wednesday that is four days earlier. An unknown consultant yields no row.
        Return $"SELECT dbo.MiladiTOShamsi(
                ISNULL(Dateadd(WEEK,1,MAX({Date_WorkHour.DB_Name}))
            ,
                DATEADD(DAY,-1,DATEADD(week, datediff(week, 0, GETDATE()), -1))
            )) 
            FROM C_Consultant Left Join C_WorkHour_List ON C_Consultant.Code_Consultant = C_WorkHour_List.Code_Consultant 
            Where C_Consultant.Code_Consultant = @Code_Consultant
            Group By C_Consultant.Code_Consultant
            "

    End Function

End Class

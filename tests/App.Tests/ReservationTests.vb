Imports Clinic
Imports ERP.Data
Imports ERP.Tools

' Reservations, the two calendars and the reservation SMS, against the real database.
Public Class ReservationTests
    ' Code of this class's user, consultant, customer and request type.
    Const C As Long = 9601
    ''' <summary>
    ''' Tomorrow relative to the run; each test offsets by a different number of days (0, 2, 3, 4)
    ''' so their reservations and meetings do not share slots.
    ''' </summary>
    Shared ReadOnly Day As Date = Date.Today.AddDays(1)

    Private Shared Function Q(SQL As String, ParamArray v() As Object) As Object
        Dim xPA As New Data_ParametrCollection
        For i = 0 To v.Length - 1 : xPA.Add("@p" & i, SqlDbType.Variant, v(i)) : Next
        Return Data_Find_Data_PR(SQL, xPA)
    End Function

    Private Shared Function Next_Code(Table As String, Key As String) As Long
        ' MAX + 1, or 1 on an empty table; the table and key names are joined into the SQL text,
        ' so only fixed names are passed.
        Return CLng(Q("SELECT COALESCE(MAX(" & Key & "), 0) + 1 FROM " & Table))
    End Function

    Shared Sub New()
        For Each t In {"C_Reservation WHERE Code_Consultant", "C_Meeting WHERE Code_User_Meeting", "C_Notes WHERE Code_User_Notes",
                       "SMS_Send_OK WHERE Code_User", "C_Consultant WHERE Code_Consultant", "C_Customer WHERE Code_Customer",
                       "SUB_Child WHERE ID_SC", "S_User_Setting WHERE Code_User"}
            Q("DELETE FROM " & t & " = @p0", C)
        Next
        Q("INSERT INTO S_User_Setting (Code_User, User_Name, Name_User) VALUES (@p0, @p1, @p1)", C, "Sara")
        Q("INSERT INTO C_Consultant (Code_Consultant, LastName) VALUES (@p0, @p1)", C, "Rahimi")
        Q("INSERT INTO C_Customer (Code_Customer, FirstName, LastName, Mobile) VALUES (@p0, @p1, @p2, @p3)", C, "Ali", "Karimi", "09120000000")
        Q("INSERT INTO SUB_Child (ID_SC, Code_SC, Noe_SC, Name_SC) VALUES (@p0, @p1, @p2, @p3)", C, 1, 100, "First")
        ' Makes C the signed-in user, so rows the program writes for the current user, such as
        ' SMS_Send_OK, carry code C.
        E_Users.Code_User = C
    End Sub

    Private Shared Function Add_Reservation(Start As Date, Optional RND As Long = 0) As Long
        Dim Code = Next_Code("C_Reservation", "Code_Reservation")
        ' @p1 fills both customer and consultant with C; the total is 1000, cash 300 and
        ' PaymentRND the given value, which the SMS test reads back.
        Q("INSERT INTO C_Reservation (Code_Reservation, Code_Customer, Code_Consultant, Date_Reservation, Start_Time, TotalPrice, PaymentCash, PaymentRND, Status) " &
          "VALUES (@p0, @p1, @p1, @p2, @p3, @p4, @p5, @p6, @p7)", Code, C, MeDate, Start, 1000, 300, RND, True)
        Return Code
    End Function

    ' Fills the form as a user would and presses Save; a refused save is closed unsaved.
    Private Shared Function Save(Start As Date) As DialogResult
        Using f As New Form_C_Reservation(0, C, Start)
            ' Fields are filled on Shown, so the form has loaded before values are set and Save is
            ' pressed inside ShowDialog's loop.
            AddHandler f.Shown, Sub()
                                    f.Code_Customer.Value = C : f.Code_SL_Type.Value = C : f.TotalPrice.Value = "1000"
                                    f.CmdSave.PerformClick()
                                    ' If Save refuses, the form would otherwise stay open and
                                    ' ShowDialog would never return.
                                    If f.DialogResult = DialogResult.None Then f.Close()
                                End Sub
            Return f.ShowDialog()
        End Using
    End Function

    <Fact>
    Public Sub Reservation_Is_Saved_And_A_Second_In_The_Same_Hour_Refused()
        ' 10:15 is saved, 10:45 (30 minutes later) is refused, and 11:00 (45 minutes after the
        ' first) is saved again.
        Assert.Equal(DialogResult.Yes, Save(Day.AddHours(10.25)))
        Assert.NotEqual(DialogResult.Yes, Save(Day.AddHours(10.75)))
        Assert.Equal(DialogResult.Yes, Save(Day.AddHours(11)))
        ' Counting only rows from Day to the next midnight shows that exactly the two accepted
        ' saves reached the table.
        Assert.Equal(2L, CLng(Q("SELECT COUNT(*) FROM C_Reservation WHERE Code_Consultant = @p0 AND Code_Customer = @p0 AND TotalPrice = 1000 " &
                                "AND Start_Time >= @p1 AND Start_Time < @p2", C, Day, Day.AddDays(1))))
    End Sub

    <Fact>
    Public Sub Reservation_SMS_Fills_The_Template_And_Stores_The_Sent_Row()
        Setting_Branch.IS_SMS_Reserve.Value = True
        Setting_Branch.SMS_LineNumber.Value = "3000"
        ' The template is the placeholder names joined by "|", so the stored message is those
        ' names replaced in the same order.
        Setting_Branch.SMS_RND.Value = "AMOUNT|PRICE|DATE|TIME|CONSULTANT|NAME|PID"
        E_SMS.Connect(1, "clinic", "", "3000", True)
        Dim Code = Add_Reservation(Day.AddDays(3).AddHours(14.5), 777)
        Assert.True(SMS_Send_Reservation(Code))
        ' Expected fields: AMOUNT 1000 is the total, PRICE 700 is 1000 minus the 300 cash, TIME
        ' 14:30 comes from 14.5 hours, then the consultant's last name, the customer's full name,
        ' and PID 777, the PaymentRND passed to Add_Reservation.
        Dim Text = String.Join("|", "1000", "700", MeDate, "14:30", "Rahimi", "Ali Karimi", "777")
        ' Exactly one sent row must match mobile, message and user, so sending stores the row
        ' once.
        Assert.Equal(1L, CLng(Q("SELECT COUNT(*) FROM SMS_Send_OK WHERE Mobile = @p0 AND Message = @p1 AND Code_User = @p2", "09120000000", Text, C)))
    End Sub

    <Fact>
    Public Sub Reservation_Calendar_Shows_Each_Reservation_45_Minutes_Long()
        Dim Start = Day.AddDays(2).AddHours(9)
        Dim Code = Add_Reservation(Start)
        Dim R As Object = Nothing, A As Object = Nothing
        ' R and A are filled by reference with the calendar's resources and appointments.
        Load_Scheduler_Nobat(True, R, A)
        Assert.Contains(CType(R, List(Of frm_Scheduler.Z_Resource)), Function(x) CLng(x.Id) = C)
        ' The appointment ID is the reservation code as text; a 9:00 start must end at 9:45, and
        ' the subject is the customer's first and last name.
        Dim Item = CType(A, List(Of frm_Scheduler.Z_Appointment)).Single(Function(x) x.ID = CStr(Code))
        Assert.Equal(Start.AddMinutes(45), Item.End)
        Assert.Equal("Ali Karimi", Item.Subject)
    End Sub

    <Fact>
    Public Sub Staff_Calendar_Shows_Meetings_And_Notes_By_Prefix()
        Dim Start = Day.AddDays(4).AddHours(16)
        Dim Meeting = Next_Code("C_Meeting", "Code_Meeting"), Note = Next_Code("C_Notes", "Code_Notes")
        Q("INSERT INTO C_Meeting (Code_Meeting, Code_User_Meeting, Start_Time, End_Time, Description) VALUES (@p0, @p1, @p2, @p3, @p4)", Meeting, C, Start, Start.AddHours(1), "Budget")
        Q("INSERT INTO C_Notes (Code_Notes, Code_User_Notes, Start_Time, Description) VALUES (@p0, @p1, @p2, @p3)", Note, C, Start, "Call back")
        Dim R As Object = Nothing, A As Object = Nothing
        Load_Scheduler_User(True, R, A)
        Assert.Contains(CType(R, List(Of frm_Scheduler.Z_Resource)), Function(x) CLng(x.Id) = C)
        Dim List = CType(A, List(Of frm_Scheduler.Z_Appointment))
        ' Meeting IDs take the prefix "1" and note IDs "2" before their code, so a meeting and a
        ' note with the same code stay apart; meeting 5 becomes "15".
        Dim xMeeting = List.Single(Function(x) x.ID = "1" & Meeting)
        ' A meeting ends at its End_Time and has an empty Location; a note shows its Description.
        Assert.Equal(Start.AddHours(1), xMeeting.End)
        Assert.Equal("", xMeeting.Location)
        Assert.Equal("Call back", List.Single(Function(x) x.ID = "2" & Note).Description)
    End Sub
End Class

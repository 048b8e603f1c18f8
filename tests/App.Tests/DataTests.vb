Imports Clinic
Imports Clinic.Z_Models

' Public_Data and the SQL Server stand-in against the PostgreSQL database that
' 001_Clinic/db/start-db.sh starts (.ci/run starts it before the tests).
Public Class DataTests
    ''' <summary>
    ''' Builds and inserts a customer whose key is taken from Data_Max beforehand, so the caller can
    ''' read it back from Code_Customer. Classe is free text, which the list test uses as a per-run
    ''' tag. A failed save fails the test with Last_Error as its message.
    ''' </summary>
    Private Shared Function New_Customer(Name As String, Classe As String) As C_Customer
        Dim x As New C_Customer
        x.Code_Customer.Value = Data_Max(x)
        x.FirstName.Value = Name : x.LastName.Value = "Test" : x.Gender.Value = True : x.Mobile.Value = "09120000000"
        x.Classe.Value = Classe : x.BrithYear.Value = "1370" : x.Code_SL_Type.Value = 1 : x.IS_Colleague.Value = False
        x.Status.Value = True : x.Date_Create.Value = Now : x.Date_Update.Value = Now : x.Code_User.Value = 1
        x.Save_Setting.Value = "test" : x.Code_Branch.Value = 1
        ' The last argument is a literal, so any ID that Data_Set hands back is dropped here. The
        ' key already sits in Code_Customer.
        Assert.True(Data_Set(x, 0, Nothing, 0), Last_Error)
        Return x
    End Function

    ''' <summary>
    ''' Prices are 1000 total, 300 cash, 200 POS and 100 discount, so the remaining amount is 1000 -
    ''' 300 - 200 - 100 = 400. The virtual-column test asserts that figure. Date_Reservation gets
    ''' only the day as text; Start_Time gets the full date and time.
    ''' </summary>
    Private Shared Function New_Reservation(Code_Customer As Object, Code_Consultant As Long, Start As Date) As C_Reservation
        Dim x As New C_Reservation
        x.Code_Reservation.Value = Data_Max(x)
        x.Code_Customer.Value = Code_Customer : x.Code_Consultant.Value = Code_Consultant : x.Code_SL_Type.Value = 1
        x.Date_Reservation.Value = Start.ToString("yyyy/MM/dd") : x.Start_Time.Value = Start
        x.TotalPrice.Value = 1000 : x.PaymentCash.Value = 300 : x.PaymentPOS.Value = 200 : x.PriceDiscount.Value = 100
        x.Status.Value = True : x.Date_Create.Value = Now : x.Date_Update.Value = Now : x.Code_User.Value = 1
        x.Save_Setting.Value = "test" : x.Code_Branch.Value = 1
        Assert.True(Data_Set(x, 0, Nothing, 0), Last_Error)
        Return x
    End Function

    <Fact>
    Public Sub Data_Set_Inserts_And_Updates_And_Data_Get_Reads_Back()
        Dim ID As Double
        Dim x = New_Customer("Sara", "G1")
        Dim y As New C_Customer
        Assert.True(Data_Get(y, x.Code_Customer.Value))
        Assert.Equal("Sara", y.FirstName.Value)
        Assert.Equal(True, y.Gender.Value)

        y.FirstName.Value = "Sima"
        ' Starting from -1 rather than the default 0 makes the next assertion prove that Data_Set
        ' wrote 0 back for an update of an existing key.
        ID = -1
        Assert.True(Data_Set(y, y.Code_Customer.Value, Nothing, ID), Last_Error)
        Assert.Equal(0.0, ID)
        Dim z As New C_Customer
        Assert.True(Data_Get(z, x.Code_Customer.Value))
        Assert.Equal("Sima", z.FirstName.Value)
        ' Data_Max gives one past the highest key, so no row exists there and Data_Get must return
        ' False.
        Assert.False(Data_Get(New C_Customer, Data_Max(z)))
    End Sub

    <Fact>
    Public Sub Data_Max_Gives_The_Next_Key()
        Dim x = New_Customer("Max", "M1")
        ' This holds only if nothing inserts a customer between the two calls. FormTests turns off
        ' parallel runs for the whole assembly, which keeps this true.
        Assert.Equal(CDbl(x.Code_Customer.Value) + 1, Data_Max(New C_Customer))
    End Sub

    <Fact>
    Public Sub Data_List_Filters_Orders_And_Limits()
        ' Ticks make the tag unique per run, so the filter matches only the three customers made
        ' here. Mod keeps it to at most eight digits after "L".
        Dim Tag As String = "L" & (Now.Ticks Mod 100000000)
        Dim Codes = {New_Customer("A", Tag), New_Customer("B", Tag), New_Customer("C", Tag)}.Select(Function(c) CDbl(c.Code_Customer.Value)).ToList
        Dim xCls As New C_Customer, Dt As New DataTable
        Dim xPA As New ERP.Data.Data_ParametrCollection
        xPA.Add("@Tag", SqlDbType.VarChar, Tag, False, 0)
        ' The filter is appended after the model's own condition and the "2" limits the result to
        ' two rows. With descending order the rows are C (Codes(2)) then B. Columns are addressed
        ' by their captions.
        Assert.True(Data_List(xCls, Dt, " AND Classe = @Tag", xPA, " Order By Code_Customer DESC", "2", Nothing, False), Last_Error)
        Assert.Equal(2, Dt.Rows.Count)
        Assert.Equal(Codes(2), CDbl(Dt.Rows(0)(xCls.Code_Customer.Caption)))
        Assert.Equal("B", Dt.Rows(1)(xCls.FirstName.Caption))
    End Sub

    <Fact>
    Public Sub Virtual_Columns_Are_Computed_From_The_Rows()
        Dim xCus = New_Customer("V", "V1")
        ' Seconds are included in the start time so the HHMM column can be seen to drop them.
        Dim x = New_Reservation(xCus.Code_Customer.Value, 8001, #2031-03-01 14:30:45#)
        Dim y As New C_Reservation
        Assert.True(Data_Get(y, x.Code_Reservation.Value), Last_Error)
        Assert.Equal(400D, CDec(y.Remaining.Value))
        Assert.Equal("14:30", y.Start_Time_HHMM.Value)
        Assert.Equal("V Test", y.Name_Customer.Value)
        Dim c As New C_Customer
        Assert.True(Data_Get(c, xCus.Code_Customer.Value), Last_Error)
        ' The customer is new and has only this one reservation, so its TotalRemain equals that
        ' reservation's 400.
        Assert.Equal(400D, CDec(c.TotalRemain.Value))
    End Sub

    <Fact>
    Public Sub Check_Reserve_Time_Collides_Within_The_Clock_Hour()
        ' A consultant in 8000..8899 chosen per run keeps reservations left by earlier runs from
        ' colliding.
        Dim Consultant As Long = 8000 + (Now.Ticks Mod 900)
        Dim x = New_Reservation(1, Consultant, #2031-04-01 10:15:00#)
        ' True means the time is taken: 10:50 falls in the same clock hour as the 10:15
        ' reservation. Passing that reservation's own code excludes it, so the same check gives
        ' False.
        Assert.True(Public_Reservation.Check_Reserve_Time(0, Consultant, #2031-04-01 10:50:00#))
        Assert.False(Public_Reservation.Check_Reserve_Time(x.Code_Reservation.Value, Consultant, #2031-04-01 10:50:00#))
        New_Reservation(1, Consultant, #2031-04-02 10:59:00#)
        ' The two times are one minute apart but fall in different clock hours (10 and 11), so
        ' there is no collision.
        Assert.False(Public_Reservation.Check_Reserve_Time(0, Consultant, #2031-04-02 11:00:00#))

        Dim r As New ACC_PaymentReturn, ID As Double
        r.Date_PaymentReturn.Value = "1410/01/12" : r.Code_SL_Return.Value = 1 : r.PriceReturn.Value = 100
        r.Code_Reservation.Value = x.Code_Reservation.Value : r.Code_Cashier.Value = 1 : r.Status.Value = True
        r.Date_Create.Value = Now : r.Date_Update.Value = Now : r.Code_User.Value = 1 : r.Save_Setting.Value = "test"
        Assert.True(Data_Set(r, 0, Nothing, ID), Last_Error)
        ' For an insert, Data_Set hands back a positive key, unlike the 0 it gave for an update.
        Assert.True(ID > 0)
        ' Once the reservation has a payment return recorded, it no longer blocks its hour.
        Assert.False(Public_Reservation.Check_Reserve_Time(0, Consultant, #2031-04-01 10:50:00#))
    End Sub

    <Fact>
    Public Sub Models_Whose_Caption_Has_A_Prefix_List_Their_Captions()
        ' Each of these table types must fill a combo list without error. The failing type's name
        ' goes into the message.
        For Each t In {MVC_Classes.Table_Type.S_Setting_Branch, MVC_Classes.Table_Type.Web_Reservation_items, MVC_Classes.Table_Type.C_Workshop_Items,
                       MVC_Classes.Table_Type.C_Session, MVC_Classes.Table_Type.C_Session_Items, MVC_Classes.Table_Type.C_WorkHour_List_Items}
            Dim Dt As DataTable = Nothing
            Assert.True(Data_Fill_Combo(t, Dt), t.ToString & ": " & Last_Error)
        Next
        Dim Names As New DataTable
        ' The expected name is a caption prefix followed by the branch code 1.
        Assert.True(Data_Fill_Combo(MVC_Classes.Table_Type.S_Setting_Branch, Names, " WHERE Code_S_Setting_Branch = 1"), Last_Error)
        Assert.Equal("تنظیمات 1", Names.Rows(0)("Name"))
    End Sub
End Class

Imports System.Threading
Imports Clinic
Imports Clinic.Z_Models

' The synchronisation chain against the service stand-in, hosted here on the address of the
' program's setting, and the real database.
Public Class SyncTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own server, started in the
    ''' constructor and stopped in Dispose.
    ''' </summary>
    Private ReadOnly Server As New SyncService.Sync_Server("http://127.0.0.1:8090/", "<SYNC_ENCRYPTION_KEY>")

    Public Sub New()
        Server.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Stop()
    End Sub

    ' Starts a call as the main window does, and pumps its completion until Done.
    Private Shared Sub Run_And_Wait(Start As Action, Done As Func(Of Boolean))
        Dim Old = SynchronizationContext.Current
        ' Completions posted to this context run only when DoEvents pumps messages; the previous
        ' context is restored in Finally.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
        Try
            Start()
            ' Polls every 20 ms for up to 20 seconds; the final Assert fails if Done never became
            ' true.
            Dim Till As Date = Now.AddSeconds(20)
            While Not Done() AndAlso Now < Till
                Application.DoEvents()
                Thread.Sleep(20)
            End While
        Finally
            SynchronizationContext.SetSynchronizationContext(Old)
        End Try
        Assert.True(Done())
    End Sub

    Private Shared Function Run(SQL As String, ParamArray Values() As Object) As Boolean
        Dim xPA As New ERP.Data.Data_ParametrCollection
        For I As Integer = 0 To Values.Length - 1
            ' Every value is sent as NVarChar under @P0, @P1, …; the Boolean result is asserted
            ' with Last_Error as the failure message.
            xPA.Add("@P" & I, SqlDbType.NVarChar, Values(I))
        Next
        Return Data_Data_PR(SQL, xPA)
    End Function

    <Fact>
    Public Sub Sync_Send_Consultant_Delivers_The_Row()
        Dim Code As Long = Data_Max(New C_Consultant)
        Assert.True(Run("INSERT INTO C_Consultant (Code_Consultant, LastName) VALUES (@P0, 'Sync')", Code), Last_Error)
        ' The server stores each call's data under "method.Data_Send"; the test waits until the
        ' consultant call has arrived, then expects one row with its last name.
        Run_And_Wait(Sub() Public_Sync.Sync_Send_Consultant(Code), Function() Server.Received.ContainsKey("Send_Consultant.Data_Send"))
        Dim DT As DataTable = Server.Received("Send_Consultant.Data_Send")(0)
        Assert.Equal(1, DT.Rows.Count)
        Assert.Equal("Sync", DT.Rows(0)("LastName"))
    End Sub

    <Fact>
    Public Sub Recive_ForPay_Applies_Only_A_Recorded_Payment()
        Dim Code As Long = Data_Max(New C_Reservation)
        Assert.True(Run("INSERT INTO C_Reservation (Code_Reservation, TotalPrice, PaymentRND, Status) VALUES (@P0, 500, 777, true)", Code), Last_Error)
        ' With no payment recorded, the call completes and PaymentOnline stays 0.
        Run_And_Wait(AddressOf Public_Sync.Recive_ForPay, Function() Server.Received.ContainsKey("Recive_ForPay.Data_Send"))
        Dim Res As New C_Reservation
        Assert.True(Data_Get(Res, Code))
        Assert.Equal(0D, CDec(Res.PaymentOnline.Value))

        ' A payment whose PaymentRND is not its reservation's changes no row and stays unapplied.
        Assert.True(Run("INSERT INTO C_Reservation (Code_Reservation, TotalPrice, PaymentRND, Status) VALUES (@P0, 500, 778, true)", Code + 1), Last_Error)
        ' The payment for Code + 1 carries 999, not that reservation's 778, so it must stay
        ' unapplied; only the one for Code, with 777, is applied and writes 500 and online code
        ' 123456.
        Server.Record_Payment(Code + 1, 500, "1", "999")
        Server.Record_Payment(Code, 500, "123456", "777")
        Run_And_Wait(AddressOf Public_Sync.Recive_ForPay, Function() Server.Payments.Select("Applied = True").Length > 0)
        Assert.Equal(Code, Server.Payments.Select("Applied = True").Single()("ID_Sanad"))
        Assert.True(Data_Get(Res, Code))
        Assert.Equal(500D, CDec(Res.PaymentOnline.Value))
        Assert.Equal(123456L, CLng(Res.Code_Online.Value))
    End Sub

    <Fact>
    Public Sub Sync_Send_ALL_Ends_Its_Chain_When_The_Service_Fails()
        Server.Stop()
        ' SEND_SYNC_ALL is a private shared flag read by reflection; renaming it makes GetField
        ' return Nothing and the test fail.
        Dim Chain = GetType(Public_Sync).GetField("SEND_SYNC_ALL", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        ' With the service stopped, the chain must clear the flag instead of staying marked as
        ' running.
        Run_And_Wait(AddressOf Public_Sync.Sync_Send_ALL, Function() Not CBool(Chain.GetValue(Nothing)))
    End Sub

    <Fact>
    Public Sub DZ_Data_Gives_Back_The_Zipped_Table()
        Dim DT As New DataTable("Table")
        DT.Columns.Add("ID_Sanad", GetType(Long))
        DT.Rows.Add(42L)
        Dim Back As DataTable = Nothing
        ' DZ_Data unzips with the key into Back and returns True; Nothing returns False.
        Assert.True(DZ_Data(ERP.Public.Public_Main.Zip(ERP.Public.Public_Main.SerializeObject(DT), "CC", "K"), Back, "K"))
        Assert.Equal(42L, Back.Rows(0)(0))
        Assert.False(DZ_Data(Nothing, Back, "K"))
    End Sub
End Class

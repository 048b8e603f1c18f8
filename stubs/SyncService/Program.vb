' Starts the synchronisation service stand-in: SyncService.exe [prefix], by default on the
' address of the program's Clinic_WS_SyncData_SyncData setting.
Module Program
    Sub Main(ByVal Args() As String)
        Dim Prefix As String = If(Args.Length > 0, Args(0), "http://127.0.0.1:8090/")
        Dim Server As New Sync_Server(Prefix, "<SYNC_ENCRYPTION_KEY>")
        Server.Start()
        Console.WriteLine("Sync service stand-in on " & Prefix)
        System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite)
    End Sub
End Module

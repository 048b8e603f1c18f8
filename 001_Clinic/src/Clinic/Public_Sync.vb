' Exchanges data with the SyncData web service through its asynchronous Completed events.
' Sync_Send_ALL raises SEND_SYNC_ALL and starts a chain in which each handler starts the next
' call: consultants, then the work list, then Sanad. The ACC completion starts receiving pending
' online payments, and that completion starts the ForPay send. The ForPay completion sends the
' Sanad it names and lowers the flag. Received payments arrive as zipped XML, which DZ_Data
' decodes with KeyWordEnc; they are applied to reservations and then acknowledged to the server,
' and every result is shown in the main form's status label.
Namespace Clinic
Partial Module Public_Sync
    Private WithEvents SyncData As New WS_SyncData.SyncData
    ''' <summary>
    ''' The same key unzips received payment data in DZ_Data and zips each acknowledged ID_Sanad
    ''' sent back through Update_ForPay.
    ''' </summary>
    Private Const KeyWordEnc As String = "<SYNC_ENCRYPTION_KEY>"
    ''' <summary>
    ''' True while a full sync chain runs. Each Completed handler checks it before starting the next
    ''' call, and the ForPay completion lowers it.
    ''' </summary>
    Private SEND_SYNC_ALL As Boolean = False
    ''' <summary>
    ''' Points the proxy at the address held in the application settings.
    ''' </summary>
    Private Sub Check_URL()
        SyncData.Url = My.Settings.Clinic_WS_SyncData_SyncData
    End Sub

    Public Sub Sync_Send_ALL()
        SEND_SYNC_ALL = True
        Sync_Send_Consultant(0)
    End Sub

    ''' <summary>
    ''' The next step starts after either success or a service error, so one failing call does not
    ''' stop the chain. Only an exception inside the handler skips the next step.
    ''' </summary>
    Private Sub SyncData_Send_ConsultantCompleted(sender As Object,
                                                   e As WS_SyncData.Send_ConsultantCompletedEventArgs) Handles SyncData.Send_ConsultantCompleted
        Try
            If e.Error Is Nothing Then
                Sync_Message(e.Result)
            Else
                PM_Error_Log("Send_ConsultantCompleted", "Sync_Error", e.Error.Message)
            End If
            If SEND_SYNC_ALL = True Then Sync_Send_WorkList(0)
        Catch ex As Exception
            PM_Error_Log("Send_Consultant", "Sync_Error", ex.Message)
        End Try
    End Sub
    Private Sub SyncData_Send_WorkListCompleted(sender As Object,
                                              e As WS_SyncData.Send_WorkListCompletedEventArgs) Handles SyncData.Send_WorkListCompleted
        Try
            If e.Error Is Nothing Then
                Sync_Message(e.Result)
            Else
                PM_Error_Log("Send_WorkListCompleted", "Sync_Error", e.Error.Message)
            End If
            If SEND_SYNC_ALL = True Then Sync_Send_Sanad(0)
        Catch ex As Exception
            PM_Error_Log("Send_WorkListCompleted", "Sync_Error", ex.Message)
        End Try
    End Sub
    Private Sub SyncData_Send_ACCCompleted(sender As Object,
                                           e As WS_SyncData.Send_ACCCompletedEventArgs) Handles SyncData.Send_ACCCompleted
        Try
            If e.Error Is Nothing Then
                Sync_Message(e.Result)
            Else
                PM_Error_Log("Send_ACCCompleted", "Sync_Error", e.Error.Message)
            End If
            If SEND_SYNC_ALL = True Then Recive_ForPay()
        Catch ex As Exception
            PM_Error_Log("Send_ACCCompleted", "Sync_Error", ex.Message)
        End Try
    End Sub
    Private Sub SyncData_Send_ForPayCompleted(sender As Object,
                                       e As WS_SyncData.Send_ForPayCompletedEventArgs) Handles SyncData.Send_ForPayCompleted
        Try
            ' The ID is resent with a leading "1", e.g. ID_Sanad 42 is sent as 142. A failed call has
            ' no ID to read.
            If e.Error Is Nothing AndAlso e.ID_Sanad > 0 Then
                Sync_Send_Sanad(CLng("1" & LTrim(e.ID_Sanad)))
            End If
            ' Lowered regardless of the outcome, which ends the full sync even when this call
            ' failed.
            SEND_SYNC_ALL = False
            If e.Error Is Nothing Then
                Sync_Message(e.Result)
            Else
                PM_Error_Log("Send_ForPayCompleted", "Sync_Error", e.Error.Message)
            End If
        Catch ex As Exception
            PM_Error_Log("Send_ForPayCompleted", "Sync_Error", ex.Message)
        End Try
    End Sub
    Private Sub SyncData_Recive_ForPayCompleted(sender As Object,
                                                e As WS_SyncData.Recive_ForPayCompletedEventArgs) Handles SyncData.Recive_ForPayCompleted
        Dim DT As New DataTable
        Dim CLSP As New Z_Models.ACC_ForPay
        Dim CLSRes As New Z_Models.C_Reservation
        Try
        If e.Error Is Nothing Then
            Sync_Message_Recive(e.Result)
            ' Rows are read only when the service reports success and returns data. An exception
            ' on any row ends the loop, and rows already applied stay applied.
            If e.Result = True AndAlso e.Data_Recive IsNot Nothing Then
                If DZ_Data(e.Data_Recive, DT, KeyWordEnc) Then
                    For I As Integer = 0 To DT.Rows.Count - 1
                        ' A fresh parameter collection for each row keeps the previous row's
                        ' values out of the update. The received columns map as follows:
                        ' PaymentRND to PaymentRND, ID_Sanad to Code_Reservation, Price to
                        ' PaymentOnline, and RRN to Code_Online.
                        Dim xPA As New ERP.Data.Data_ParametrCollection
                        CLSRes.PaymentRND.Set_Param(xPA, DT.Rows(I)(CLSP.PaymentRND.DB_Name), False)
                        CLSRes.Code_Reservation.Set_Param(xPA, DT.Rows(I)(CLSP.ID_Sanad.DB_Name), False)
                        CLSRes.PaymentOnline.Set_Param(xPA, DT.Rows(I)(CLSP.Price.DB_Name), False)
                        CLSRes.Code_Online.Set_Param(xPA, DT.Rows(I)(CLSP.RRN.DB_Name), False)
                        Dim ID_Result As Double
                        ' The server is told a payment was applied only after the local update
                        ' changed a row.
                        If Data_Data_PR(CLSRes.SQL_Update_RND, xPA, ID_Result) AndAlso ID_Result > 0 Then
                            SyncData.Update_ForPay(ERP.Public.Public_Main.Zip(CStr(DT.Rows(I)(CLSP.ID_Sanad.DB_Name)), "CC", KeyWordEnc))
                        End If
                    Next
                End If
            End If
        Else
            PM_Error_Log("Recive_ForPayCompleted", "Sync_Error", e.Error.Message)
        End If
        Catch ex As Exception
            PM_Error_Log("Recive_ForPayCompleted", "Sync_Error", ex.Message)
        End Try
        ' This sits outside the Try, so during a full sync the ForPay send starts even after a
        ' service error or an exception above.
        If SEND_SYNC_ALL = True Then Sync_Send_ForPay(0)
    End Sub
    ''' <summary>
    ''' Shows success or failure text for a send in the main form's status label;
    ''' Sync_Message_Recive does the same for a receive.
    ''' </summary>
    Private Sub Sync_Message(ByVal Result As Boolean)
        If Result = True Then
            MdiMainForm.TS_Sync.Text = "ارسال اطلاعات با موفقیت انجام شد"
        Else
            MdiMainForm.TS_Sync.Text = "خطا در ارسال اطلاعات"
        End If
    End Sub
    Private Sub Sync_Message_Recive(ByVal Result As Boolean)
        If Result = True Then
            MdiMainForm.TS_Sync.Text = "دریافت اطلاعات با موفقیت انجام شد"
        Else
            MdiMainForm.TS_Sync.Text = "خطا در دریافت اطلاعات"
        End If
    End Sub
    ''' <summary>
    ''' Returns Nothing for DBNull, for Nothing and for an empty byte array.
    ''' </summary>
    Public Function Z_Load_Byte(ByVal cData As Object) As Image
        If IsDBNull(cData) Then Return Nothing
        Dim MS As System.IO.MemoryStream
        Dim MyImage As System.Drawing.Image
        Dim bytes() As Byte = CType(cData, Byte())
        If cData Is Nothing Then
            Return Nothing
        End If
        If bytes.Length > 0 Then
            MS = New System.IO.MemoryStream(bytes, True)
            MS.Write(bytes, 0, bytes.Length)
            ' The bitmap is copied into a new one so the returned image no longer depends on the
            ' stream, which is closed right after. GDI+ needs the stream behind a stream-based
            ' bitmap to stay open.
            Using Bitmap_MS As New System.Drawing.Bitmap(MS)
                MyImage = New System.Drawing.Bitmap(Bitmap_MS)
            End Using
            MS.Close()
            Return MyImage

        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Returns False when no bytes arrive or unzipping yields no text. Otherwise the XML is
    ''' deserialized into a new DataTable that replaces the caller's, and a deserialization error
    ''' propagates to the caller instead of being reported as False.
    ''' </summary>
    Public Function DZ_Data(ByVal Data_Send As Byte(), ByRef Data_Table As DataTable, ByVal KeyWordEnc As String) As Boolean
        If Data_Send Is Nothing Then Return False
        Dim MyXMLData As String = ERP.Public.Public_Main.UnZip(Data_Send, KeyWordEnc)
        If MyXMLData = Nothing Then Return False
        Data_Table = ERP.Public.Public_Main.DeserializeObject(Of DataTable)(MyXMLData)
        Return True
    End Function

End Module
End Namespace

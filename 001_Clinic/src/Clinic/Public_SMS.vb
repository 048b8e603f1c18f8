' Wraps one shared ERP.SMS.SMS instance for the clinic. SMS_Connect logs it in with the branch
' settings, and SMS_Send_Reservation fills a message template from a reservation and hands it to
' Send. Send results come back through the component's SMS_Send_Error and SMS_Send_OK events.
' Errors are written to an SMS error log, and accepted messages are stored as SMS_Send_OK records.
Namespace Clinic
Module Public_SMS
    Public WithEvents E_SMS As New ERP.SMS.SMS()
    ''' <summary>
    ''' Rejects only the exact value "999"; any other text, including an empty one, passes.
    ''' </summary>
    Public Function SMS_Check_Mobile(ByVal Mobile As String) As Boolean
        If Mobile = "999" Then Return False
        Return True
    End Function
    Public Sub SMS_Connect()
        ' Connects only when an SMS user is configured. The stored password is decrypted with the
        ' module's key before it is passed on with the provider, user and line number.
        If Setting_Branch.SMS_User.Value_NotNull <> Nothing Then
            If Setting_Branch.SMS_Pass.Value <> Nothing Then Setting_Branch.SMS_Pass.Value = ERP.Public.Public_Main.PM_DecryptStr(Setting_Branch.SMS_Pass.Value, "<SMS_PASSWORD_KEY>")
            E_SMS.Connect(Setting_Branch.SMS_Provider.Value_NotNull, Setting_Branch.SMS_User.Value, Setting_Branch.SMS_Pass.Value, Setting_Branch.SMS_LineNumber.Value, True)
        End If
    End Sub

    Public Function SMS_Send_Reservation(ByVal Code_Data As Long) As Boolean
        Dim xCls As New Z_Models.C_Reservation
        If Not Data_Get(xCls, Code_Data, Nothing, Nothing) Then Return False
        ' Requires reservation SMS to be enabled, a customer mobile and a sending line. A result
        ' of True means only that Send was called, not that the message was delivered.
        If Setting_Branch.IS_SMS_Reserve.Value = True And xCls.Mobile.Value <> Nothing And Setting_Branch.SMS_LineNumber.Value_NotNull <> Nothing Then
            Dim MyMsg As String
            ' A reservation with a positive PaymentRND gets the SMS_RND template, and all others
            ' get the plain reservation template. A missing template returns False without
            ' sending.
            If Val(xCls.PaymentRND.Value_NotNull) > 0 Then
                MyMsg = Setting_Branch.SMS_RND.Value
            Else
                MyMsg = Setting_Branch.SMS_Reservation.Value
            End If
            If MyMsg = Nothing Then Return False
            ' Placeholder words are replaced in this order. AMOUNT takes the numeric total price,
            ' PRICE the remaining amount, TIME the start time as HH:mm, and PID the PaymentRND.
            ' For example, a TotalPrice of "1500" turns AMOUNT into 1500.
            MyMsg = MyMsg.Replace("AMOUNT", Val(xCls.TotalPrice.Value))
            MyMsg = MyMsg.Replace("PRICE", Val(xCls.Remaining.Value))
            MyMsg = MyMsg.Replace("DATE", xCls.Date_Reservation.Value)
            MyMsg = MyMsg.Replace("TIME", String.Format("{0:HH:mm}", xCls.Start_Time.Value))
            MyMsg = MyMsg.Replace("CONSULTANT", xCls.Name_Consultant.Value)
            MyMsg = MyMsg.Replace("NAME", xCls.Name_Customer.Value)
            MyMsg = MyMsg.Replace("PID", xCls.PaymentRND.Value_NotNull)
            E_SMS.Send(xCls.Mobile.Value, MyMsg)
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub E_SMS_SMS_Send_Error(Message_Error As String) Handles E_SMS.SMS_Send_Error
        PM_Error_Log("SMS_Send_Error", "SMS_Error.Log", Message_Error)
    End Sub
    ''' <summary>
    ''' Records each accepted message with the provider's identity, status 1, the current user, the
    ''' current time and the branch.
    ''' </summary>
    Private Sub E_SMS_SMS_Send_OK(Identity As Double, Mobile As String, Message As String) Handles E_SMS.SMS_Send_OK
        Dim xCls As New Z_Models.SMS_Send_OK()
        xCls.Refrence.Value = Identity
        xCls.Mobile.Value = Mobile
        xCls.Message.Value = Message
        xCls.Status.Value = 1
        xCls.Code_User.Value = E_Users.Code_User
        xCls.Date_Create.Value = Now
        xCls.Save_Setting.Value = PM_Save_Setting(Nothing)
        xCls.Code_Branch.Value = Setting_Branch.Code_Branch.Value
        Data_Set(xCls, 0, Nothing, 0)
    End Sub

End Module
End Namespace

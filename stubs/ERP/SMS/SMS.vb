' Stand-in for the maker's SMS gateway client (ERP.SMS.SMS). The gateway can't be had: Connect
' only keeps the account, and Send writes each message to a local outbox file beside the program
' (SMS_Outbox.txt, one message a line) and raises SMS_Send_OK, or SMS_Send_Error when it can't send.

Namespace ERP.SMS

    Public Class SMS
        Public Event SMS_Send_Error(ByVal Message_Error As String)
        Public Event SMS_Send_OK(ByVal Identity As Double, ByVal Mobile As String, ByVal Message As String)

        Private _Provider As Integer
        Private _User As String
        Private _LineNumber As String
        Private _Connected As Boolean

        ''' <summary>The outbox file: SMS_Outbox.txt in the program's folder.</summary>
        Public Shared ReadOnly Property Outbox_Path As String
            Get
                Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SMS_Outbox.txt")
            End Get
        End Property

        ''' <summary>Keeps the account; a user name is needed to count as connected.</summary>
        Public Sub Connect(ByVal Provider As Integer, ByVal User As String, ByVal Pass As String, ByVal LineNumber As String, ByVal IS_Active As Boolean)
            _Provider = Provider
            _User = User
            _LineNumber = LineNumber
            _Connected = IS_Active AndAlso Not String.IsNullOrEmpty(User)
        End Sub

        ''' <summary>Writes the message to the outbox and raises SMS_Send_OK with its number there.</summary>
        Public Sub Send(ByVal Mobile As String, ByVal Text As String)
            If Not _Connected Then
                RaiseEvent SMS_Send_Error("SMS: not connected")
                Return
            End If
            If String.IsNullOrWhiteSpace(Mobile) Then
                RaiseEvent SMS_Send_Error("SMS: empty mobile number")
                Return
            End If
            Dim Identity As Double
            Try
                SyncLock GetType(SMS)
                    Identity = If(IO.File.Exists(Outbox_Path), IO.File.ReadAllLines(Outbox_Path).Length, 0) + 1
                    Dim Line As String = String.Join(vbTab, Identity, Now.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture), _Provider, _User, _LineNumber, Mobile, (Text & "").Replace(vbCr, "").Replace(vbLf, "\n"))
                    IO.File.AppendAllText(Outbox_Path, Line & Environment.NewLine, Text_Encoding)
                End SyncLock
            Catch ex As Exception
                RaiseEvent SMS_Send_Error("SMS: " & ex.Message)
                Return
            End Try
            RaiseEvent SMS_Send_OK(Identity, Mobile, Text)
        End Sub

        Private Shared ReadOnly Text_Encoding As New Text.UTF8Encoding(False)
    End Class

End Namespace

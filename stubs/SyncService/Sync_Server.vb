' Stand-in for the clinic's synchronisation web service (the SOAP 1.1 operations of
' WS_SyncData/Reference.vb) and for the online-payment side behind it, which can't be had here.
' It listens on 127.0.0.1 only, unzips and stores what it receives in memory, and answers from
' what it stored. Nothing is paid unless a caller records a payment with Record_Payment.
Imports System.Net
Imports System.Threading
Imports System.Xml.Linq
Imports ERP.Public

Public Class Sync_Server
    Private Shared ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Shared ReadOnly Tns As XNamespace = "http://tempuri.org/"
    ''' <summary>The program's Public_Sync key; both sides must hold the same one.</summary>
    Private ReadOnly KeyWordEnc As String
    Private ReadOnly Listener As New HttpListener
    ''' <summary>Tables received, by operation and parameter, e.g. "Send_Consultant.Data_Send".</summary>
    Public ReadOnly Received As New Dictionary(Of String, List(Of DataTable))
    ''' <summary>Pictures received by Check_Pic, by consultant code.</summary>
    Public ReadOnly Pictures As New Dictionary(Of Long, Byte())
    ''' <summary>Payments recorded on the payment side; Applied once Update_ForPay reports them.</summary>
    Public ReadOnly Payments As New DataTable("ACC_ForPay")

    Public Sub New(ByVal Prefix As String, ByVal Key As String)
        KeyWordEnc = Key
        Listener.Prefixes.Add(Prefix)
        Payments.Columns.Add("ID_Sanad", GetType(Long))
        Payments.Columns.Add("Price", GetType(Double))
        Payments.Columns.Add("RRN", GetType(String))
        Payments.Columns.Add("PaymentRND", GetType(String))
        Payments.Columns.Add("Applied", GetType(Boolean))
    End Sub

    Public Sub Record_Payment(ByVal ID_Sanad As Long, ByVal Price As Double, ByVal RRN As String, ByVal PaymentRND As String)
        SyncLock Payments
            Payments.Rows.Add(ID_Sanad, Price, RRN, PaymentRND, False)
        End SyncLock
    End Sub

    Public Sub Start()
        Listener.Start()
        Dim T As New Thread(AddressOf Listen) With {.IsBackground = True}
        T.Start()
    End Sub

    Public Sub [Stop]()
        Listener.Close()
    End Sub

    Private Sub Listen()
        While Listener.IsListening
            Dim Ctx As HttpListenerContext
            Try
                Ctx = Listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Dim Status As Integer = 200
            Dim Reply As XElement
            Try
                Dim Body As XElement = XDocument.Load(Ctx.Request.InputStream).Root.Element(Soap + "Body").Elements().First()
                Reply = Answer(Body.Name.LocalName, Body)
            Catch ex As Exception
                Status = 500
                Reply = New XElement(Soap + "Fault", New XElement("faultcode", "soap:Server"), New XElement("faultstring", ex.Message))
            End Try
            Dim Doc As New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap.NamespaceName), New XElement(Soap + "Body", Reply))
            Dim Bytes() As Byte = System.Text.Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" & Doc.ToString(SaveOptions.DisableFormatting))
            Ctx.Response.StatusCode = Status
            Ctx.Response.ContentType = "text/xml; charset=utf-8"
            Ctx.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
            Ctx.Response.Close()
        End While
    End Sub

    Private Function Answer(ByVal Op As String, ByVal Req As XElement) As XElement
        Select Case Op
            Case "Send_Consultant"
                Store(Op, Req, "Data_Send", "Data_Child")
                Return Reply(Op, True)
            Case "Send_WorkList"
                Store(Op, Req, "Data_Send", "Data_Send_Items")
                Return Reply(Op, True, "xCode", CLng(Req.Element(Tns + "xCode")))
            Case "Send_ACC", "Send_ForPay"
                Store(Op, Req, "Data_Send")
                Return Reply(Op, True, "ID_Sanad", CLng(Req.Element(Tns + "ID_Sanad")))
            Case "Recive_ForPay"
                Store(Op, Req, "Data_Send")
                Dim Open As DataTable
                SyncLock Payments
                    Open = Payments.Clone()
                    For Each R As DataRow In Payments.Select("Applied = False")
                        Open.ImportRow(R)
                    Next
                End SyncLock
                Open.Columns.Remove("Applied")
                If Open.Rows.Count = 0 Then Return Reply(Op, True)
                Return Reply(Op, True, "Data_Recive", Public_Main.Zip(Public_Main.SerializeObject(Open), "CC", KeyWordEnc))
            Case "Update_ForPay"
                Dim ID As String = Public_Main.UnZip(Bytes(Req, "Data_Send"), KeyWordEnc)
                SyncLock Payments
                    Dim Rows() As DataRow = Payments.Select("ID_Sanad = " & CLng(ID))
                    For Each R As DataRow In Rows
                        R("Applied") = True
                    Next
                    Return Reply(Op, Rows.Length > 0)
                End SyncLock
            Case "Check_Pic"
                Dim P As XElement = Req.Element(Tns + "Pic_Profile")
                Pictures(CLng(P.Element(Tns + "Code_Consultant"))) = Bytes(P, "PictureData")
                Return New XElement(Tns + "Check_PicResponse")
        End Select
        Throw New ArgumentException("Unknown operation " & Op)
    End Function

    Private Shared Function Bytes(ByVal Parent As XElement, ByVal Name As String) As Byte()
        Dim E As XElement = Parent.Element(Tns + Name)
        If E Is Nothing Then Return Nothing
        Return Convert.FromBase64String(E.Value)
    End Function

    Private Sub Store(ByVal Op As String, ByVal Req As XElement, ByVal ParamArray Names() As String)
        For Each Name As String In Names
            Dim Data() As Byte = Bytes(Req, Name)
            If Data Is Nothing Then Continue For
            Dim DT As DataTable = Public_Main.DeserializeObject(Of DataTable)(Public_Main.UnZip(Data, KeyWordEnc))
            SyncLock Received
                If Not Received.ContainsKey(Op & "." & Name) Then Received(Op & "." & Name) = New List(Of DataTable)
                Received(Op & "." & Name).Add(DT)
            End SyncLock
        Next
    End Sub

    Private Shared Function Reply(ByVal Op As String, ByVal Result As Boolean, ByVal ParamArray Outs() As Object) As XElement
        Dim E As New XElement(Tns + (Op & "Response"), New XElement(Tns + (Op & "Result"), Result))
        For I As Integer = 0 To Outs.Length - 2 Step 2
            Dim V As Object = Outs(I + 1)
            If TypeOf V Is Byte() Then V = Convert.ToBase64String(CType(V, Byte()))
            E.Add(New XElement(Tns + CStr(Outs(I)), V))
        Next
        Return E
    End Function
End Class

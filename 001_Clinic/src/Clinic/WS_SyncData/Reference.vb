' Exposes a remote synchronization SOAP service through a client proxy class, `SyncData`, plus the
' data and result types that go with it. Each remote operation comes as a blocking call and two
' async overloads. For the async overloads, completion passes through a cached SendOrPostCallback
' into a private handler that raises a public event. Request payloads are mostly byte arrays sent
' as base64 XML elements. Each response arrives as an object array: index 0 holds the Boolean
' return, and index 1, when present, holds the value for a ByRef parameter. The constructor takes
' the endpoint from application settings, and the shadowed Url and UseDefaultCredentials
' properties share a private flag, so default credentials switched on for a local endpoint are
' switched off again when the URL moves elsewhere.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Clinic.WS_SyncData
    
    ''' <summary>
    ''' Every operation uses document/literal wrapped SOAP under one binding, so the XmlSerializer
    ''' turns each method's parameter names into the XML element names of the request; renaming a
    ''' parameter changes the message the server receives.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SyncDataSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class SyncData
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each completion delegate starts as Nothing and is created on the first async call for
        ''' its operation, then reused for every later call.
        ''' </summary>
        Private Check_PicOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Send_ConsultantOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Send_WorkListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Send_ACCOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Send_ForPayOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Recive_ForPayOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Update_ForPayOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether the caller chose UseDefaultCredentials. While it is False, the Url
        ''' setter may still turn default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' For a local endpoint this turns default credentials on but leaves them unmarked as
        ''' explicit; for any other endpoint it marks them explicit, so later Url changes never
        ''' touch credentials.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter, so the credential rule already applies to this
            ' first assignment.
            Me.Url = Global.My.MySettings.Default.Clinic_WS_SyncData_SyncData
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment runs the shadowed setter, which sets the explicit flag to True,
                ' so the next line must reset it to False or the Url setter could never undo this
                ' choice.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than overrides, so the credential logic runs only when the property is
        ''' reached through a SyncData reference; a SoapHttpClientProtocol reference reaches the
        ''' base property directly.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold: the old URL is local, the caller never chose
                ' credentials, and the new URL is not local. For example, moving from
                ' localhost:8080 to a remote host turns default credentials off, while moving from
                ' one localhost port to another leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False; going
                    ' through the shadowed setter would mark it explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property counts as the caller's choice, and from then on the
        ''' Url setter leaves credentials alone.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each event is raised by the matching private completion handler, which InvokeAsync calls
        ''' through the async operation it set up for the call, normally on the synchronization
        ''' context of the calling thread.
        ''' </summary>
        Public Event Check_PicCompleted As Check_PicCompletedEventHandler
        
        Public Event Send_ConsultantCompleted As Send_ConsultantCompletedEventHandler
        
        Public Event Send_WorkListCompleted As Send_WorkListCompletedEventHandler
        
        Public Event Send_ACCCompleted As Send_ACCCompletedEventHandler
        
        Public Event Send_ForPayCompleted As Send_ForPayCompletedEventHandler
        
        Public Event Recive_ForPayCompleted As Recive_ForPayCompletedEventHandler
        
        Public Event Update_ForPayCompleted As Update_ForPayCompletedEventHandler
        
        ''' <summary>
        ''' The remote method returns nothing, so Invoke's result array is ignored; a server fault
        ''' surfaces as an exception thrown from Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Check_Pic", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Check_Pic(ByVal Pic_Profile As Pic_Profiles)
            ' The Pic_Profiles object is serialized to XML as the only request element.
            Me.Invoke("Check_Pic", New Object() {Pic_Profile})
        End Sub
        
        Public Overloads Sub Check_PicAsync(ByVal Pic_Profile As Pic_Profiles)
            Me.Check_PicAsync(Pic_Profile, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState passed here comes back in the completion event and is also the key that
        ''' CancelAsync uses to find this call.
        ''' </summary>
        Public Overloads Sub Check_PicAsync(ByVal Pic_Profile As Pic_Profiles, ByVal userState As Object)
            ' Creating the delegate lazily means a proxy that never uses async calls never
            ' allocates it.
            If (Me.Check_PicOperationCompleted Is Nothing) Then
                Me.Check_PicOperationCompleted = AddressOf Me.OnCheck_PicOperationCompleted
            End If
            Me.InvokeAsync("Check_Pic", New Object() {Pic_Profile}, Me.Check_PicOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs after the async call ends. VB backs each event with a field named after the event
        ''' plus "Event", and the handler raises the event only when that field shows at least one
        ''' subscriber.
        ''' </summary>
        Private Sub OnCheck_PicOperationCompleted(ByVal arg As Object)
            If (Not (Me.Check_PicCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Check_Pic has no return value, so plain AsyncCompletedEventArgs carries only the
                ' error, cancelled flag and user state.
                RaiseEvent Check_PicCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' All three byte arrays travel as base64 text elements in the request; the Boolean reply
        ''' is returned from results(0).
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Send_Consultant", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Send_Consultant(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal Data_Send() As Byte, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal Data_Pic() As Byte, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal Data_Child() As Byte) As Boolean
            Dim results() As Object = Me.Invoke("Send_Consultant", New Object() {Data_Send, Data_Pic, Data_Child})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the same call without blocking; the Boolean result is read later from
        ''' Send_ConsultantCompletedEventArgs.Result.
        ''' </summary>
        Public Overloads Sub Send_ConsultantAsync(ByVal Data_Send() As Byte, ByVal Data_Pic() As Byte, ByVal Data_Child() As Byte)
            Me.Send_ConsultantAsync(Data_Send, Data_Pic, Data_Child, Nothing)
        End Sub
        
        Public Overloads Sub Send_ConsultantAsync(ByVal Data_Send() As Byte, ByVal Data_Pic() As Byte, ByVal Data_Child() As Byte, ByVal userState As Object)
            If (Me.Send_ConsultantOperationCompleted Is Nothing) Then
                Me.Send_ConsultantOperationCompleted = AddressOf Me.OnSend_ConsultantOperationCompleted
            End If
            Me.InvokeAsync("Send_Consultant", New Object() {Data_Send, Data_Pic, Data_Child}, Me.Send_ConsultantOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the raw result array in Send_ConsultantCompletedEventArgs, which defers reading
        ''' results(0) until Result is asked for.
        ''' </summary>
        Private Sub OnSend_ConsultantOperationCompleted(ByVal arg As Object)
            If (Not (Me.Send_ConsultantCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Send_ConsultantCompleted(Me, New Send_ConsultantCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' xCode is sent as part of the request and then replaced by the server's value. For
        ''' example, calling with xCode = 0 when the response carries 57 leaves xCode at 57, and the
        ''' method returns results(0).
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Send_WorkList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Send_WorkList(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal Data_Send() As Byte, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal Data_Send_Items() As Byte, ByRef xCode As Long) As Boolean
            Dim results() As Object = Me.Invoke("Send_WorkList", New Object() {Data_Send, Data_Send_Items, xCode})
            ' results(1) holds the reply value for the ByRef parameter, and it must be copied back
            ' before returning, or the caller keeps the value it sent.
            xCode = CType(results(1),Long)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The async form takes xCode ByVal, so the caller's variable never changes; the server's
        ''' value comes back through Send_WorkListCompletedEventArgs.xCode.
        ''' </summary>
        Public Overloads Sub Send_WorkListAsync(ByVal Data_Send() As Byte, ByVal Data_Send_Items() As Byte, ByVal xCode As Long)
            Me.Send_WorkListAsync(Data_Send, Data_Send_Items, xCode, Nothing)
        End Sub
        
        Public Overloads Sub Send_WorkListAsync(ByVal Data_Send() As Byte, ByVal Data_Send_Items() As Byte, ByVal xCode As Long, ByVal userState As Object)
            If (Me.Send_WorkListOperationCompleted Is Nothing) Then
                Me.Send_WorkListOperationCompleted = AddressOf Me.OnSend_WorkListOperationCompleted
            End If
            Me.InvokeAsync("Send_WorkList", New Object() {Data_Send, Data_Send_Items, xCode}, Me.Send_WorkListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Send_WorkListCompletedEventArgs exposes both results(0) and results(1), so subscribers
        ''' get the Boolean and the returned xCode.
        ''' </summary>
        Private Sub OnSend_WorkListOperationCompleted(ByVal arg As Object)
            If (Not (Me.Send_WorkListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Send_WorkListCompleted(Me, New Send_WorkListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern as Send_WorkList: ID_Sanad goes out in the request and is overwritten with
        ''' results(1) from the response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Send_ACC", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Send_ACC(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal Data_Send() As Byte, ByRef ID_Sanad As Long) As Boolean
            Dim results() As Object = Me.Invoke("Send_ACC", New Object() {Data_Send, ID_Sanad})
            ID_Sanad = CType(results(1),Long)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' ID_Sanad is passed ByVal here; the updated value is read from
        ''' Send_ACCCompletedEventArgs.ID_Sanad in the completion event.
        ''' </summary>
        Public Overloads Sub Send_ACCAsync(ByVal Data_Send() As Byte, ByVal ID_Sanad As Long)
            Me.Send_ACCAsync(Data_Send, ID_Sanad, Nothing)
        End Sub
        
        Public Overloads Sub Send_ACCAsync(ByVal Data_Send() As Byte, ByVal ID_Sanad As Long, ByVal userState As Object)
            If (Me.Send_ACCOperationCompleted Is Nothing) Then
                Me.Send_ACCOperationCompleted = AddressOf Me.OnSend_ACCOperationCompleted
            End If
            Me.InvokeAsync("Send_ACC", New Object() {Data_Send, ID_Sanad}, Me.Send_ACCOperationCompleted, userState)
        End Sub
        
        Private Sub OnSend_ACCOperationCompleted(ByVal arg As Object)
            If (Not (Me.Send_ACCCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Send_ACCCompleted(Me, New Send_ACCCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as Send_ACC. Only the SOAP action and operation name differ, so both calls
        ''' reach the server as separate operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Send_ForPay", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Send_ForPay(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal Data_Send() As Byte, ByRef ID_Sanad As Long) As Boolean
            Dim results() As Object = Me.Invoke("Send_ForPay", New Object() {Data_Send, ID_Sanad})
            ID_Sanad = CType(results(1),Long)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' As with Send_ACC, the returned ID_Sanad arrives through Send_ForPayCompletedEventArgs
        ''' rather than through a ByRef argument.
        ''' </summary>
        Public Overloads Sub Send_ForPayAsync(ByVal Data_Send() As Byte, ByVal ID_Sanad As Long)
            Me.Send_ForPayAsync(Data_Send, ID_Sanad, Nothing)
        End Sub
        
        Public Overloads Sub Send_ForPayAsync(ByVal Data_Send() As Byte, ByVal ID_Sanad As Long, ByVal userState As Object)
            If (Me.Send_ForPayOperationCompleted Is Nothing) Then
                Me.Send_ForPayOperationCompleted = AddressOf Me.OnSend_ForPayOperationCompleted
            End If
            Me.InvokeAsync("Send_ForPay", New Object() {Data_Send, ID_Sanad}, Me.Send_ForPayOperationCompleted, userState)
        End Sub
        
        Private Sub OnSend_ForPayOperationCompleted(ByVal arg As Object)
            If (Not (Me.Send_ForPayCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Send_ForPayCompleted(Me, New Send_ForPayCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Data_Recive is sent in the request and then replaced by the array in results(1). The
        ''' caller's variable is pointed at a new array rather than having its old array filled.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Recive_ForPay", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Recive_ForPay(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal Data_Send() As Byte, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef Data_Recive() As Byte) As Boolean
            Dim results() As Object = Me.Invoke("Recive_ForPay", New Object() {Data_Send, Data_Recive})
            Data_Recive = CType(results(1),Byte())
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The byte array passed here is only sent; the reply array reaches the caller through the
        ''' completion event.
        ''' </summary>
        Public Overloads Sub Recive_ForPayAsync(ByVal Data_Send() As Byte, ByVal Data_Recive() As Byte)
            Me.Recive_ForPayAsync(Data_Send, Data_Recive, Nothing)
        End Sub
        
        Public Overloads Sub Recive_ForPayAsync(ByVal Data_Send() As Byte, ByVal Data_Recive() As Byte, ByVal userState As Object)
            If (Me.Recive_ForPayOperationCompleted Is Nothing) Then
                Me.Recive_ForPayOperationCompleted = AddressOf Me.OnRecive_ForPayOperationCompleted
            End If
            Me.InvokeAsync("Recive_ForPay", New Object() {Data_Send, Data_Recive}, Me.Recive_ForPayOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Passes the whole result array on, so the completion event carries both the Boolean and
        ''' the returned byte array.
        ''' </summary>
        Private Sub OnRecive_ForPayOperationCompleted(ByVal arg As Object)
            If (Not (Me.Recive_ForPayCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Recive_ForPayCompleted(Me, New Recive_ForPayCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one base64 payload and returns only the Boolean reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Update_ForPay", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Update_ForPay(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal Data_Send() As Byte) As Boolean
            Dim results() As Object = Me.Invoke("Update_ForPay", New Object() {Data_Send})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The Boolean reply reaches subscribers through Update_ForPayCompletedEventArgs.
        ''' </summary>
        Public Overloads Sub Update_ForPayAsync(ByVal Data_Send() As Byte)
            Me.Update_ForPayAsync(Data_Send, Nothing)
        End Sub
        
        Public Overloads Sub Update_ForPayAsync(ByVal Data_Send() As Byte, ByVal userState As Object)
            If (Me.Update_ForPayOperationCompleted Is Nothing) Then
                Me.Update_ForPayOperationCompleted = AddressOf Me.OnUpdate_ForPayOperationCompleted
            End If
            Me.InvokeAsync("Update_ForPay", New Object() {Data_Send}, Me.Update_ForPayOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdate_ForPayOperationCompleted(ByVal arg As Object)
            If (Not (Me.Update_ForPayCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Update_ForPayCompleted(Me, New Update_ForPayCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending async call started with the same userState; its completion event
        ''' then reports Cancelled, and reading its Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing or empty URL returns False before parsing. Any other string must be an
            ' absolute URI, because the Uri constructor throws on relative or malformed input.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' The XmlSerializer writes this object as the Check_Pic request element, with each public
    ''' property becoming a child element in the service's namespace.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class Pic_Profiles
        
        Private code_ConsultantField As Long
        
        Private pictureDataField() As Byte
        
        Public Property Code_Consultant() As Long
            Get
                Return Me.code_ConsultantField
            End Get
            Set
                Me.code_ConsultantField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The picture bytes are encoded as base64 text in the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property PictureData() As Byte()
            Get
                Return Me.pictureDataField
            End Get
            Set
                Me.pictureDataField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Result throws instead of returning a value when the async call failed or was cancelled:
    ''' RaiseExceptionIfNecessary wraps Error in a TargetInvocationException, and throws
    ''' InvalidOperationException when the call was cancelled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Send_ConsultantCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the object array from the async call, in the same order as the blocking
        ''' Send_Consultant reads it.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Must run before indexing, because a failed or cancelled call has no usable
                ' results.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Send_WorkListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        ''' <summary>
        ''' Index 1 matches the position Send_WorkList reads for its ByRef xCode, so the async
        ''' caller gets the same value a blocking call would write back.
        ''' </summary>
        Public ReadOnly Property xCode() As Long
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),Long)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Send_ACCCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        ''' <summary>
        ''' Guarded like Result, so reading ID_Sanad after a failed or cancelled call throws instead
        ''' of indexing the array.
        ''' </summary>
        Public ReadOnly Property ID_Sanad() As Long
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),Long)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Send_ForPayCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        ''' <summary>
        ''' Reads results(1), the ID_Sanad value that the blocking Send_ForPay copies back into its
        ''' ByRef argument.
        ''' </summary>
        Public ReadOnly Property ID_Sanad() As Long
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),Long)
            End Get
        End Property
    End Class
    
End Namespace

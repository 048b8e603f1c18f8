' Declares the handler signatures for the completion events of the asynchronous WS_SyncData web
' service calls. Each event passes the sender and an args object. The typed args classes, such as
' those for Recive_ForPay and Update_ForPay, expose the returned values. Handlers should check
' Error and Cancelled first, because those result properties throw for a failed or cancelled call.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Clinic.WS_SyncData
    
    ''' <summary>
    ''' Uses the base AsyncCompletedEventArgs, so Check_Pic subscribers get only the error, the
    ''' cancellation flag and the user state, with no returned value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub Check_PicCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub Recive_ForPayCompletedEventHandler(ByVal sender As Object, ByVal e As Recive_ForPayCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub Send_ACCCompletedEventHandler(ByVal sender As Object, ByVal e As Send_ACCCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub Send_ConsultantCompletedEventHandler(ByVal sender As Object, ByVal e As Send_ConsultantCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub Send_ForPayCompletedEventHandler(ByVal sender As Object, ByVal e As Send_ForPayCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub Send_WorkListCompletedEventHandler(ByVal sender As Object, ByVal e As Send_WorkListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub Update_ForPayCompletedEventHandler(ByVal sender As Object, ByVal e As Update_ForPayCompletedEventArgs)
    
End Namespace

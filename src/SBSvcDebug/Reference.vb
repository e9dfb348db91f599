' Calls a remote SOAP service with two operations: submitError sends five strings and reads
' nothing back, and checkNewVersion sends a major and minor version number and returns a string
' array. Each operation has a blocking form that calls Invoke and an event-based form that calls
' InvokeAsync with a cached callback. That callback turns the base class's completion data into
' the matching Completed event. The constructor reads the endpoint from application settings. The
' shadowed Url and UseDefaultCredentials properties share a flag, so default credentials switched
' on automatically for a localhost endpoint are switched off again when the endpoint moves
' elsewhere.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SBSvcDebug
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SBSvcSoap", [Namespace]:="http://tempuri.org/")>  _
    Partial Public Class SBSvc
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private submitErrorOperationCompleted As System.Threading.SendOrPostCallback
        
        Private checkNewVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while the constructor itself enabled default credentials for a local
        ''' endpoint. Any assignment through the public UseDefaultCredentials makes it True, which
        ''' keeps the Url setter from overriding the caller's choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.PelriLio_SBSvcDebug_SBSvc
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must follow the line above, because the shadowed setter has just set the flag to
                ' True; resetting it marks the credentials as automatic, so a later Url change may
                ' drop them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Drops default credentials only when all three conditions hold: the current
                ' endpoint is local, the credentials were enabled automatically, and the new
                ' endpoint is not local. Moving from localhost port 8080 to a remote host turns
                ' them off. Moving between two localhost ports keeps them, and so does any Url
                ' change after a caller set UseDefaultCredentials.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False instead of being
                    ' marked explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Every caller assignment counts as explicit, even one of False.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event submitErrorCompleted As submitErrorCompletedEventHandler
        
        Public Event checkNewVersionCompleted As checkNewVersionCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/submitError", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub submitError(ByVal version As String, ByVal productNo As String, ByVal message As String, ByVal innerException As String, ByVal stackTrace As String)
            ' Arguments travel in this order as the wrapped request's child elements; a SOAP fault
            ' or transport failure comes back as an exception from Invoke.
            Me.Invoke("submitError", New Object() {version, productNo, message, innerException, stackTrace})
        End Sub
        
        Public Overloads Sub submitErrorAsync(ByVal version As String, ByVal productNo As String, ByVal message As String, ByVal innerException As String, ByVal stackTrace As String)
            Me.submitErrorAsync(version, productNo, message, innerException, stackTrace, Nothing)
        End Sub
        
        Public Overloads Sub submitErrorAsync(ByVal version As String, ByVal productNo As String, ByVal message As String, ByVal innerException As String, ByVal stackTrace As String, ByVal userState As Object)
            ' The delegate is created on the first asynchronous call and reused by every later
            ' one.
            If (Me.submitErrorOperationCompleted Is Nothing) Then
                Me.submitErrorOperationCompleted = AddressOf Me.OnsubmitErrorOperationCompleted
            End If
            Me.InvokeAsync("submitError", New Object() {version, productNo, message, innerException, stackTrace}, Me.submitErrorOperationCompleted, userState)
        End Sub
        
        Private Sub OnsubmitErrorOperationCompleted(ByVal arg As Object)
            ' submitErrorCompletedEvent is the hidden delegate field behind the event; with no
            ' subscribers, the completion and any error it carries are silently dropped.
            If (Not (Me.submitErrorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent submitErrorCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/checkNewVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function checkNewVersion(ByVal majorVersion As Integer, ByVal minorVersion As Integer) As String()
            ' results holds the decoded response parts, and index 0 is the returned string array.
            Dim results() As Object = Me.Invoke("checkNewVersion", New Object() {majorVersion, minorVersion})
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub checkNewVersionAsync(ByVal majorVersion As Integer, ByVal minorVersion As Integer)
            Me.checkNewVersionAsync(majorVersion, minorVersion, Nothing)
        End Sub
        
        Public Overloads Sub checkNewVersionAsync(ByVal majorVersion As Integer, ByVal minorVersion As Integer, ByVal userState As Object)
            If (Me.checkNewVersionOperationCompleted Is Nothing) Then
                Me.checkNewVersionOperationCompleted = AddressOf Me.OncheckNewVersionOperationCompleted
            End If
            Me.InvokeAsync("checkNewVersion", New Object() {majorVersion, minorVersion}, Me.checkNewVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OncheckNewVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.checkNewVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Unlike submitError, the response parts are forwarded so handlers can read them
                ' through Result.
                RaiseEvent checkNewVersionCompleted(Me, New checkNewVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Makes the base class's cancellation callable from outside; the pending call started with
        ''' the same userState object is the one cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' System.Uri throws for text it cannot parse as an absolute URI, so a malformed
            ' endpoint fails here rather than returning False.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub submitErrorCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub checkNewVersionCompletedEventHandler(ByVal sender As Object, ByVal e As checkNewVersionCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class checkNewVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                ' Throws instead of returning when the call failed or was cancelled, so handlers
                ' should check Error and Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
End Namespace

' A SOAP client for a web service with two operations, HelloWorld and IsUserValid. Each can be
' called synchronously through Invoke or asynchronously through InvokeAsync. An asynchronous call
' completes through a callback created on first use, and that callback's handler wraps the base
' InvokeCompletedEventArgs in a typed event-args class and raises the matching Completed event.
' The endpoint comes from application settings at construction. The Url and UseDefaultCredentials
' properties share a flag so that credentials switched on automatically for a localhost endpoint
' are switched off again when the URL moves away, unless the caller set them.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SAService

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="GsProductServicesSoap", [Namespace]:="http://productservices.example/")>  _
    Public Class GsProductServices
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Created on the first asynchronous call and reused afterwards; InvokeAsync posts
        ''' completion back through this callback.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback

        Private IsUserValidOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' While false, the credential setting counts as automatic, and the Url setter may clear
        ''' default credentials that the constructor turned on.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        ''' <summary>
        ''' Reads the endpoint from settings and turns on default credentials only for a localhost
        ''' endpoint on port 1024 or above, marking that choice as automatic. Any other endpoint
        ''' leaves credentials untouched but marks them explicit, so later URL changes never alter
        ''' them.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.SlopeAnaly_SAService_GsProductServices
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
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
                ' Example: built with a localhost:8080 endpoint (credentials on, flag false), then
                ' set to a remote host, so all three checks pass and credentials are cleared
                ' before the URL changes. Moving between two local URLs keeps them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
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
                ' Any assignment, even of the current value, stops the Url setter from ever
                ' overriding credentials afterwards.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler

        Public Event IsUserValidCompleted As IsUserValidCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://productservices.example/HelloWorld", RequestNamespace:="http://productservices.example/", ResponseNamespace:="http://productservices.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' The operation takes no parameters, so an empty argument array is sent, and element 0
            ' of the results holds the string reply.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            Return CType(results(0),String)
        End Function

        Public Overloads Sub HelloWorldAsync()
            Me.HelloWorldAsync(Nothing)
        End Sub

        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' userState is passed through unchanged; passing the same object to CancelAsync
            ' cancels this call.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub

        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' Event args are built only when a handler is attached, so the result of an unobserved
            ' call is dropped.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://productservices.example/IsUserValid", RequestNamespace:="http://productservices.example/", ResponseNamespace:="http://productservices.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsUserValid(ByVal UserName As String, ByVal Password As String, ByVal PId As Integer) As String
            ' Arguments are sent in the order UserName, Password, PId to match the request's
            ' parameters, and the reply comes back as a string rather than a Boolean.
            Dim results() As Object = Me.Invoke("IsUserValid", New Object() {UserName, Password, PId})
            Return CType(results(0),String)
        End Function

        Public Overloads Sub IsUserValidAsync(ByVal UserName As String, ByVal Password As String, ByVal PId As Integer)
            Me.IsUserValidAsync(UserName, Password, PId, Nothing)
        End Sub

        Public Overloads Sub IsUserValidAsync(ByVal UserName As String, ByVal Password As String, ByVal PId As Integer, ByVal userState As Object)
            If (Me.IsUserValidOperationCompleted Is Nothing) Then
                Me.IsUserValidOperationCompleted = AddressOf Me.OnIsUserValidOperationCompleted
            End If
            Me.InvokeAsync("IsUserValid", New Object() {UserName, Password, PId}, Me.IsUserValidOperationCompleted, userState)
        End Sub

        Private Sub OnIsUserValidOperationCompleted(ByVal arg As Object)
            ' Follows the HelloWorld handler: the event is raised only when someone has
            ' subscribed.
            If (Not (Me.IsUserValidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsUserValidCompleted(Me, New IsUserValidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Cancels the pending asynchronous call that was started with the same userState object.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub

        ''' <summary>
        ''' True only for a non-empty URL whose host is localhost, in any letter case, on port 1024
        ''' or higher. For example, localhost on port 80 returns false, and so does a remote host on
        ''' port 8080.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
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

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HelloWorldCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' The raw Results array from the completed call; element 0 holds the reply.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                ' Throws if the call failed or was cancelled, so a caller never reads a missing
                ' result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IsUserValidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' As in HelloWorldCompletedEventArgs, a failure or cancellation surfaces here as
                ' an exception instead of a returned value.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace

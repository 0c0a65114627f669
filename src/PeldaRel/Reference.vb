Option Strict On
Option Explicit On


Namespace PeldaRel
    
    ''' <summary>
    ''' SOAP client for the MyServiceSoap binding. Each operation has a blocking form that calls
    ''' Invoke and an Async form that calls InvokeAsync and reports back through a Completed event.
    ''' Url and UseDefaultCredentials are shadowed so that the credential setting follows whether
    ''' the endpoint is a localhost address.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="MyServiceSoap", [Namespace]:="http://services.example/")>  _
    Public Class MyService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Built on the first IsUserValidAsync call and reused after that; it routes each
        ''' completion to OnIsUserValidOperationCompleted.
        ''' </summary>
        Private IsUserValidOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Built the same way on the first IsFeedBackAsync call and reused for every later one.
        ''' </summary>
        Private IsFeedBackOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' While false, the Url setter may switch default credentials off when the address moves
        ''' from localhost to elsewhere; once true, it leaves them alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The address comes from application settings, and assigning it through Me.Url runs
            ' the shadowed setter below.
            Me.Url = Global.SlopeAnaly.My.MySettings.Default.SlopeAnaly_PeldaRel_MyService
            ' A localhost endpoint on port 1024 or above gets default credentials automatically.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' The shadowed setter call just above set the flag to true, so it is reset here to
                ' mark the credential choice as automatic rather than made by the caller.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-localhost endpoint counts as explicitly configured, so the Url setter
                ' never clears credentials for this instance unless the flag changes.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are cleared only when all three conditions hold: the current address
                ' is local, the credential choice was automatic, and the new address is not local.
                ' For example, moving from localhost on port 8080 to another host turns them off,
                ' while moving between two localhost ports keeps them.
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
                ' Any assignment by a caller, even of the current value, pins the choice so that
                ' later Url changes keep it.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event IsUserValidCompleted As IsUserValidCompletedEventHandler
        
        '''<remarks/>
        Public Event IsFeedBackCompleted As IsFeedBackCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/IsUserValid", RequestNamespace:="http://services.example/", ResponseNamespace:="http://services.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsUserValid(ByVal UserName As String, ByVal Password As String) As String
            ' The two arguments are sent in this order. Element 0 of the response array is
            ' returned as a string, and faults or transport errors surface as exceptions from
            ' Invoke.
            Dim results() As Object = Me.Invoke("IsUserValid", New Object() {UserName, Password})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IsUserValidAsync(ByVal UserName As String, ByVal Password As String)
            ' Passes Nothing as userState, so the completion event carries no caller token.
            Me.IsUserValidAsync(UserName, Password, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IsUserValidAsync(ByVal UserName As String, ByVal Password As String, ByVal userState As Object)
            If (Me.IsUserValidOperationCompleted Is Nothing) Then
                Me.IsUserValidOperationCompleted = AddressOf Me.OnIsUserValidOperationCompleted
            End If
            ' Returns without waiting. The outcome arrives later through the callback, tagged with
            ' this userState, and CancelAsync can use the same userState to cancel the call.
            Me.InvokeAsync("IsUserValid", New Object() {UserName, Password}, Me.IsUserValidOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsUserValidOperationCompleted(ByVal arg As Object)
            ' IsUserValidCompletedEvent is the backing field VB creates for the event, and the
            ' outcome is dropped when no handler is attached.
            If (Not (Me.IsUserValidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw results, error and cancellation flag are wrapped so that reading Result
                ' can rethrow a failure.
                RaiseEvent IsUserValidCompleted(Me, New IsUserValidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/IsFeedBack", RequestNamespace:="http://services.example/", ResponseNamespace:="http://services.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub IsFeedBack(ByVal Email As String, ByVal Feedback As String, ByVal remarks As String)
            ' No value comes back, so only an exception signals failure.
            Me.Invoke("IsFeedBack", New Object() {Email, Feedback, remarks})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IsFeedBackAsync(ByVal Email As String, ByVal Feedback As String, ByVal remarks As String)
            Me.IsFeedBackAsync(Email, Feedback, remarks, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IsFeedBackAsync(ByVal Email As String, ByVal Feedback As String, ByVal remarks As String, ByVal userState As Object)
            If (Me.IsFeedBackOperationCompleted Is Nothing) Then
                Me.IsFeedBackOperationCompleted = AddressOf Me.OnIsFeedBackOperationCompleted
            End If
            Me.InvokeAsync("IsFeedBack", New Object() {Email, Feedback, remarks}, Me.IsFeedBackOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsFeedBackOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsFeedBackCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain AsyncCompletedEventArgs is enough here because this operation returns
                ' nothing.
                RaiseEvent IsFeedBackCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending asynchronous call that was started with the same userState.
            MyBase.CancelAsync(userState)
        End Sub
        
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IsUserValidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw response array; only element 0 is read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws the stored error, or an exception for a cancelled call, before any result
                ' is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace

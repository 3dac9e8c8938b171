Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SecureBrowserServiceLive
    
    ''' <summary>
    ''' Handler signature for the Get_Browser_Settings completion event; e.Error and e.Cancelled
    ''' should be checked before reading e.Result, because Result throws in either case.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420")>  _
    Public Delegate Sub Get_Browser_SettingsCompletedEventHandler(ByVal sender As Object, ByVal e As Get_Browser_SettingsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Get_Browser_SettingsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Deserialized return values of the SOAP call, in response order; only element 0, the
        ''' method's return value, is read here.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can build these args; error, cancellation and
        ''' caller state go to the base class, which exposes them as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As BrowserData
            Get
                ' Throws a TargetInvocationException wrapping Error when the call failed, or an
                ' InvalidOperationException when it was cancelled, so no result is returned for a
                ' failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' A non-BrowserData value in element 0 raises InvalidCastException; a Nothing
                ' element comes back as Nothing.
                Return CType(Me.results(0),BrowserData)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for the GetListingSearchText completion event; the result arrives as a
    ''' typed ListingRanksDataTable.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420")>  _
    Public Delegate Sub GetListingSearchTextCompletedEventHandler(ByVal sender As Object, ByVal e As GetListingSearchTextCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetListingSearchTextCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Same shape as the other completion args: base class keeps error, cancellation and state,
        ''' this class keeps only the raw results array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RankChecker.ListingRanksDataTable
            Get
                ' Checked before the cast, so a failed or cancelled call throws here instead of
                ' returning a half-filled table.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RankChecker.ListingRanksDataTable)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for the UpdateRank completion event, whose result is a Boolean.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420")>  _
    Public Delegate Sub UpdateRankCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateRankCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateRankCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' A failed or cancelled call throws here, so a False result always means the
                ' service itself answered False.
                Me.RaiseExceptionIfNecessary
                ' In Visual Basic CType of Nothing to Boolean gives False, so an empty return
                ' element also reads as False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
End Namespace

Namespace Securei2Service
    
    ''' <summary>
    ''' SOAP client for the version-check and login-validation service: each operation has a
    ''' blocking method built on Invoke and an Async pair built on InvokeAsync that reports back
    ''' through a Completed event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Securei2WebServiceSoap", [Namespace]:="http://secure.rankservice.example/Securei2Service/")>  _
    Public Class Securei2WebService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback created on first use of the matching Async method and reused for every later
        ''' call of that operation.
        ''' </summary>
        Private GetSecurie2VersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetNORVOVIORankCheckerVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ValidateUserNamePassword_V1_0OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has chosen UseDefaultCredentials, or when the start URL is not local;
        ''' while False, the Url setter may switch default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The endpoint comes from application settings, so the service address changes through
            ' configuration, not code.
            Me.Url = My.MySettings.Default.DrariTra_Securei2Service_Securei2WebService
            ' Local endpoints get the current Windows credentials automatically, but this is
            ' flagged as not explicit so a later move to a remote URL undoes it.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows, not Overrides: code holding this object through a base-class reference sets the
        ''' base Url directly and skips the credential reset below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: built with a localhost URL on port 8080, UseDefaultCredentials is True
                ' but not explicit; setting Url to a remote host then turns it False before the
                ' new URL is stored.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Assigns the base property directly so useDefaultCredentialsSetExplicitly
                    ' stays False; going through the shadowing setter would mark it explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even one repeating the current value, marks the choice as explicit,
        ''' after which Url changes never alter credentials.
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
        
        '''<remarks/>
        Public Event GetSecurie2VersionCompleted As GetSecurie2VersionCompletedEventHandler
        
        '''<remarks/>
        Public Event GetNORVOVIORankCheckerVersionCompleted As GetNORVOVIORankCheckerVersionCompletedEventHandler
        
        '''<remarks/>
        Public Event ValidateUserNamePassword_V1_0Completed As ValidateUserNamePassword_V1_0CompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://secure.rankservice.example/Securei2Service/GetSecurie2Version", RequestNamespace:="http://secure.rankservice.example/Securei2Service/", ResponseNamespace:="http://secure.rankservice.example/Securei2Service/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecurie2Version(ByVal Beta As Boolean) As String
            ' Blocks the calling thread until the response arrives; a SOAP fault or network
            ' failure surfaces as an exception here rather than as a return value.
            Dim results() As Object = Me.Invoke("GetSecurie2Version", New Object() {Beta})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSecurie2VersionAsync(ByVal Beta As Boolean)
            ' Passes Nothing as userState, so this call cannot be singled out later by
            ' CancelAsync.
            Me.GetSecurie2VersionAsync(Beta, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSecurie2VersionAsync(ByVal Beta As Boolean, ByVal userState As Object)
            ' Lazy setup of the shared callback; it is never reset, so repeated calls reuse one
            ' delegate.
            If (Me.GetSecurie2VersionOperationCompleted Is Nothing) Then
                Me.GetSecurie2VersionOperationCompleted = AddressOf Me.OnGetSecurie2VersionOperationCompleted
            End If
            ' Returns at once; the callback runs through the synchronization context captured at
            ' call time, so starting from a form's thread raises the Completed event on that
            ' thread.
            Me.InvokeAsync("GetSecurie2Version", New Object() {Beta}, Me.GetSecurie2VersionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' With no handler attached the result, including any error, is dropped without notice.
        ''' </summary>
        Private Sub OnGetSecurie2VersionOperationCompleted(ByVal arg As Object)
            ' GetSecurie2VersionCompletedEvent is the hidden delegate field Visual Basic creates
            ' for the event; it is Nothing while no handler is attached.
            If (Not (Me.GetSecurie2VersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are forwarded, not thrown, so the handler decides how to
                ' react and only Result rethrows them.
                RaiseEvent GetSecurie2VersionCompleted(Me, New GetSecurie2VersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://secure.rankservice.example/Securei2Service/GetNORVOVIORankCheckerVersion", RequestNamespace:="http://secure.rankservice.example/Securei2Service/", ResponseNamespace:="http://secure.rankservice.example/Securei2Service/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNORVOVIORankCheckerVersion(ByVal Beta As Boolean) As String
            ' Same blocking pattern as GetSecurie2Version; the Beta flag is the only request
            ' parameter and element 0 of the response is the version string.
            Dim results() As Object = Me.Invoke("GetNORVOVIORankCheckerVersion", New Object() {Beta})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetNORVOVIORankCheckerVersionAsync(ByVal Beta As Boolean)
            Me.GetNORVOVIORankCheckerVersionAsync(Beta, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetNORVOVIORankCheckerVersionAsync(ByVal Beta As Boolean, ByVal userState As Object)
            ' Lazily builds this operation's own callback, kept apart from the other operations so
            ' their completions never cross.
            If (Me.GetNORVOVIORankCheckerVersionOperationCompleted Is Nothing) Then
                Me.GetNORVOVIORankCheckerVersionOperationCompleted = AddressOf Me.OnGetNORVOVIORankCheckerVersionOperationCompleted
            End If
            Me.InvokeAsync("GetNORVOVIORankCheckerVersion", New Object() {Beta}, Me.GetNORVOVIORankCheckerVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetNORVOVIORankCheckerVersionOperationCompleted(ByVal arg As Object)
            ' Raises nothing when no handler is attached, so async callers must subscribe before
            ' calling GetNORVOVIORankCheckerVersionAsync.
            If (Not (Me.GetNORVOVIORankCheckerVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetNORVOVIORankCheckerVersionCompleted(Me, New GetNORVOVIORankCheckerVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://secure.rankservice.example/Securei2Service/ValidateUserNamePassword_V1_0", RequestNamespace:="http://secure.rankservice.example/Securei2Service/", ResponseNamespace:="http://secure.rankservice.example/Securei2Service/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidateUserNamePassword_V1_0(ByVal UserName As String, ByVal Password As String) As Boolean
            ' Both strings are sent as request elements in this order; the Boolean reply is
            ' element 0.
            Dim results() As Object = Me.Invoke("ValidateUserNamePassword_V1_0", New Object() {UserName, Password})
            ' Nothing in element 0 converts to False, so a missing reply reads as a rejected login
            ' rather than an exception.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ValidateUserNamePassword_V1_0Async(ByVal UserName As String, ByVal Password As String)
            Me.ValidateUserNamePassword_V1_0Async(UserName, Password, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ValidateUserNamePassword_V1_0Async(ByVal UserName As String, ByVal Password As String, ByVal userState As Object)
            If (Me.ValidateUserNamePassword_V1_0OperationCompleted Is Nothing) Then
                Me.ValidateUserNamePassword_V1_0OperationCompleted = AddressOf Me.OnValidateUserNamePassword_V1_0OperationCompleted
            End If
            ' Shares the InvokeAsync path of the other operations; completion is reported only
            ' through ValidateUserNamePassword_V1_0Completed.
            Me.InvokeAsync("ValidateUserNamePassword_V1_0", New Object() {UserName, Password}, Me.ValidateUserNamePassword_V1_0OperationCompleted, userState)
        End Sub
        
        Private Sub OnValidateUserNamePassword_V1_0OperationCompleted(ByVal arg As Object)
            ' Raises only when a handler is attached, so a login check started without one reports
            ' nothing back.
            If (Not (Me.ValidateUserNamePassword_V1_0CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ValidateUserNamePassword_V1_0Completed(Me, New ValidateUserNamePassword_V1_0CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending call started with this same userState; its Completed event then
            ' arrives with Cancelled True, and reading Result throws.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' True only when the host is localhost, compared without regard to case, and the port is
        ''' 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and the empty string return False before parsing, so a blank setting never
            ' reaches the Uri constructor.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address makes the Uri constructor throw UriFormatException,
            ' which escapes from the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420")>  _
    Public Delegate Sub GetSecurie2VersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetSecurie2VersionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSecurie2VersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw response; Result reads element 0 as the version string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Rethrows the stored error, or signals cancellation, before any value is
                ' returned.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420")>  _
    Public Delegate Sub GetNORVOVIORankCheckerVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetNORVOVIORankCheckerVersionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetNORVOVIORankCheckerVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw response; element 0 is read as the version string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Failed or cancelled calls throw here instead of yielding Nothing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420")>  _
    Public Delegate Sub ValidateUserNamePassword_V1_0CompletedEventHandler(ByVal sender As Object, ByVal e As ValidateUserNamePassword_V1_0CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ValidateUserNamePassword_V1_0CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw response; element 0 is read as the login result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws on failure or cancellation, so a False result comes only from a completed
                ' call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
End Namespace

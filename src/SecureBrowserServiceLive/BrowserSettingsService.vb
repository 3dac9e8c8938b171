Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SecureBrowserServiceLive
    
    ''' <summary>
    ''' Calls three SOAP operations on a remote service through SoapHttpClientProtocol: reading
    ''' browser settings for a company id, reading a listing rank table for a user name, and sending
    ''' a rank table back for a Boolean answer. Each operation has a blocking form that sends its
    ''' arguments with Invoke and casts the first result. It also has an Async pair that starts
    ''' InvokeAsync with a cached callback, which raises the operation's Completed event. The
    ''' constructor reads the endpoint from application settings. The shadowed Url and
    ''' UseDefaultCredentials properties share one flag, so credentials switched on for a localhost
    ''' endpoint are switched off when Url moves to a non-local address, unless the caller set them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Browser Settings ServiceSoap", [Namespace]:="http://secure.dorvavo.com/BrowserSettingsLive/")>  _
    Public Class BrowserSettingsService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback for Get_Browser_SettingsAsync, created on the first async call and reused after
        ''' that; the next two fields do the same for the other operations.
        ''' </summary>
        Private Get_Browser_SettingsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetListingSearchTextOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateRankOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on by the constructor for a local
        ''' endpoint; while it is False, the Url setter may switch them off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The endpoint comes from application settings, so the address can change without a
            ' code change; assigning it here runs the shadowed Url setter below.
            Me.Url = My.MySettings.Default.DrariTra_SecureBrowserServiceLive1_Browser_x0020_Settings_x0020_Service
            ' An endpoint on localhost with a port of 1024 or above is treated as local, so
            ' default credentials are switched on automatically, and the flag stays False so a
            ' later move to a remote Url can undo this.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other starting endpoint, credentials count as already decided, so the
                ' Url setter never changes them.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' The old address in MyBase.Url is tested before the new value is stored. For
                ' example, after construction on localhost port 8080, setting Url to a remote host
                ' meets all three tests and clears default credentials.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, so the explicit flag stays False.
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
                ' Any assignment, even of the current value, marks the choice as the caller's, and
                ' the Url setter leaves credentials alone from then on.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event Get_Browser_SettingsCompleted As Get_Browser_SettingsCompletedEventHandler
        
        Public Event GetListingSearchTextCompleted As GetListingSearchTextCompletedEventHandler
        
        Public Event UpdateRankCompleted As UpdateRankCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://secure.dorvavo.com/BrowserSettingsLive/Get_Browser_Settings", RequestNamespace:="http://secure.dorvavo.com/BrowserSettingsLive/", ResponseNamespace:="http://secure.dorvavo.com/BrowserSettingsLive/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Get_Browser_Settings(ByVal iCompany_ID As Integer) As BrowserData
            ' Invoke blocks until the response arrives and returns the return value in slot 0; a
            ' SOAP fault comes back as an exception from Invoke.
            Dim results() As Object = Me.Invoke("Get_Browser_Settings", New Object() {iCompany_ID})
            Return CType(results(0),BrowserData)
        End Function
        
        Public Overloads Sub Get_Browser_SettingsAsync(ByVal iCompany_ID As Integer)
            Me.Get_Browser_SettingsAsync(iCompany_ID, Nothing)
        End Sub
        
        Public Overloads Sub Get_Browser_SettingsAsync(ByVal iCompany_ID As Integer, ByVal userState As Object)
            If (Me.Get_Browser_SettingsOperationCompleted Is Nothing) Then
                Me.Get_Browser_SettingsOperationCompleted = AddressOf Me.OnGet_Browser_SettingsOperationCompleted
            End If
            ' userState is passed through to the completion event, and CancelAsync uses the same
            ' object to pick the call to cancel.
            Me.InvokeAsync("Get_Browser_Settings", New Object() {iCompany_ID}, Me.Get_Browser_SettingsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGet_Browser_SettingsOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the completion is dropped, including any error the call
            ' ended with.
            If (Not (Me.Get_Browser_SettingsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Get_Browser_SettingsCompleted(Me, New Get_Browser_SettingsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://secure.dorvavo.com/BrowserSettingsLive/GetListingSearchText", RequestNamespace:="http://secure.dorvavo.com/BrowserSettingsLive/", ResponseNamespace:="http://secure.dorvavo.com/BrowserSettingsLive/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetListingSearchText(ByVal sUserName As String) As RankChecker.ListingRanksDataTable
            Dim results() As Object = Me.Invoke("GetListingSearchText", New Object() {sUserName})
            ' The response is cast to the strongly typed table; a missing result casts to Nothing
            ' rather than failing.
            Return CType(results(0),RankChecker.ListingRanksDataTable)
        End Function
        
        Public Overloads Sub GetListingSearchTextAsync(ByVal sUserName As String)
            Me.GetListingSearchTextAsync(sUserName, Nothing)
        End Sub
        
        Public Overloads Sub GetListingSearchTextAsync(ByVal sUserName As String, ByVal userState As Object)
            If (Me.GetListingSearchTextOperationCompleted Is Nothing) Then
                Me.GetListingSearchTextOperationCompleted = AddressOf Me.OnGetListingSearchTextOperationCompleted
            End If
            Me.InvokeAsync("GetListingSearchText", New Object() {sUserName}, Me.GetListingSearchTextOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetListingSearchTextOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetListingSearchTextCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetListingSearchTextCompleted(Me, New GetListingSearchTextCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://secure.dorvavo.com/BrowserSettingsLive/UpdateRank", RequestNamespace:="http://secure.dorvavo.com/BrowserSettingsLive/", ResponseNamespace:="http://secure.dorvavo.com/BrowserSettingsLive/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateRank(ByVal dt As RankChecker.ListingRanksDataTable) As Boolean
            ' The whole table is serialized into the request, so its rows go to the server in one
            ' call.
            Dim results() As Object = Me.Invoke("UpdateRank", New Object() {dt})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub UpdateRankAsync(ByVal dt As RankChecker.ListingRanksDataTable)
            Me.UpdateRankAsync(dt, Nothing)
        End Sub
        
        Public Overloads Sub UpdateRankAsync(ByVal dt As RankChecker.ListingRanksDataTable, ByVal userState As Object)
            If (Me.UpdateRankOperationCompleted Is Nothing) Then
                Me.UpdateRankOperationCompleted = AddressOf Me.OnUpdateRankOperationCompleted
            End If
            Me.InvokeAsync("UpdateRank", New Object() {dt}, Me.UpdateRankOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateRankOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateRankCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateRankCompleted(Me, New UpdateRankCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending async call started with this userState; its Completed event then
        ''' reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A null or empty address counts as not local, so New Uri below never receives it.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address throws UriFormatException here, which reaches the
            ' constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Only the host name localhost (any letter case) counts, and only with a port of 1024
            ' or above; a loopback IP address or localhost on port 80 returns False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace

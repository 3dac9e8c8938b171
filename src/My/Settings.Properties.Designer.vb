Namespace My
    
    Partial Friend NotInheritable Class MySettings
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://secure.homesearch.example/SoapDev/BrowserSettingsLive.asmx"),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl)>  _
        Public ReadOnly Property DrariTra_SecureBrowserServiceLive_Browser_x0020_Settings_x0020_Service() As String
            Get
                Return CType(Me("DrariTra_SecureBrowserServiceLive_Browser_x0020_Settings_x0020_Service"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://secure.homesearch.example/SoapDev/BrowserSettingsLive.asmx"),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl)>  _
        Public ReadOnly Property DrariTra_SecureBrowserServiceLive1_Browser_x0020_Settings_x0020_Service() As String
            Get
                Return CType(Me("DrariTra_SecureBrowserServiceLive1_Browser_x0020_Settings_x0020_Service"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("HomeSearch Rank Checker")>  _
        Public ReadOnly Property ProductName() As String
            Get
                Return CType(Me("ProductName"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("HomeSearch Rank Checker")>  _
        Public Property ProductLabel() As String
            Get
                Return CType(Me("ProductLabel"),String)
            End Get
            Set
                Me("ProductLabel") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://secure.homesearch.example/SoapDev/Securei2Service.asmx"),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl)>  _
        Public ReadOnly Property DrariTra_Securei2Service_Securei2WebService() As String
            Get
                Return CType(Me("DrariTra_Securei2Service_Securei2WebService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property NORVOVIOUserName() As String
            Get
                Return CType(Me("NORVOVIOUserName"),String)
            End Get
            Set
                Me("NORVOVIOUserName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property NORVOVIOPassword() As String
            Get
                Return CType(Me("NORVOVIOPassword"),String)
            End Get
            Set
                Me("NORVOVIOPassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("upgrades.example")>  _
        Public ReadOnly Property UpdateFTPHost() As String
            Get
                Return CType(Me("UpdateFTPHost"),String)
            End Get
        End Property
    End Class
End Namespace

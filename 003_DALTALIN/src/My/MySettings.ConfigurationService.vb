Option Strict On
Option Explicit On


Namespace My
    
    Partial Friend NotInheritable Class MySettings
        
        ''' <summary>
        ''' Application scope makes this read-only at run time: the configured value wins, and the
        ''' default below is used only when the configuration file has no entry for it.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://dummy.url/webservice/management/v10/services/DTAConfigurationServiceInterfacePort")>  _
        Public ReadOnly Property DALTALIN_ConfigurationService_ConfigurationService() As String
            Get
                ' The key must equal the property name exactly, or the settings indexer throws;
                ' CType is required because the indexer returns Object and Option Strict is On.
                Return CType(Me("DALTALIN_ConfigurationService_ConfigurationService"),String)
            End Get
        End Property
    End Class
End Namespace

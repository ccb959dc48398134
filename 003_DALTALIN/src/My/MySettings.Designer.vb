Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "14.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://dummy.url/webservice/sc/v16/services/DTAContactServiceInterfacePort")>  _
        Public ReadOnly Property DALTALIN_ContactService_Torvozo_ContactService() As String
            Get
                Return CType(Me("DALTALIN_ContactService_Torvozo_ContactService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://dummy.url/dta/webservice/sc/v16/services/DTASalesServiceInterfacePort")>  _
        Public ReadOnly Property DALTALIN_SalesService_Torvozo_SalesService() As String
            Get
                Return CType(Me("DALTALIN_SalesService_Torvozo_SalesService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://dummy.url/webservice/sc/v16/services/DTAInventoryServiceInterfacePort")>  _
        Public ReadOnly Property DALTALIN_InventoryService_Torvozo_InventoryService() As String
            Get
                Return CType(Me("DALTALIN_InventoryService_Torvozo_InventoryService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://dummy.url/webservice/sc/v16/services/DTAPermissionServiceInterfacePort")>  _
        Public ReadOnly Property DALTALIN_PermissionService_Torvozo_PermissionService() As String
            Get
                Return CType(Me("DALTALIN_PermissionService_Torvozo_PermissionService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://dummy.url/dta/webservice/salescfg/v1/services/DTASalesConfigurationServiceInterfacePort")>  _
        Public ReadOnly Property DALTALIN_SalesConfigurationService_Torvozo_SalesConfigurationService() As String
            Get
                Return CType(Me("DALTALIN_SalesConfigurationService_Torvozo_SalesConfigurationService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://dummy.url/webservice/salesmessage/v1/services/DTASalesMessageServicePort")>  _
        Public ReadOnly Property DALTALIN_SalesMessageServicev1_Torvozo_SalesMessageService() As String
            Get
                Return CType(Me("DALTALIN_SalesMessageServicev1_Torvozo_SalesMessageService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://dta.server.com/dta/webservice/payment/v1/services/DTAPaymentConfigurationServiceIn"& _ 
            "terfacePort")>  _
        Public ReadOnly Property DALTALIN_PaymentConfigurationService_Torvozo_PaymentConfigurationService_v1() As String
            Get
                Return CType(Me("DALTALIN_PaymentConfigurationService_Torvozo_PaymentConfigurationService_v1"),String)
            End Get
        End Property
    End Class
End Namespace

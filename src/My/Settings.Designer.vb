Namespace My

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://demo-facturacion.zaltafen.com/servicios/soap/stamp")> _
        Public ReadOnly Property DLLZaltafen_timbrado_StampSOAP() As String
            Get
                Return CType(Me("DLLZaltafen_timbrado_StampSOAP"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("https://facturacion.zaltafen.com/servicios/soap/stamp")> _
        Public ReadOnly Property DLLZaltafen_stamp_StampSOAP() As String
            Get
                Return CType(Me("DLLZaltafen_stamp_StampSOAP"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://demo-facturacion.zaltafen.com/servicios/soap/cancel")> _
        Public ReadOnly Property DLLZaltafen_cancelacion_CancelSOAP() As String
            Get
                Return CType(Me("DLLZaltafen_cancelacion_CancelSOAP"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("https://facturacion.zaltafen.com/servicios/soap/cancel")> _
        Public ReadOnly Property DLLZaltafen_cancel_CancelSOAP() As String
            Get
                Return CType(Me("DLLZaltafen_cancel_CancelSOAP"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("https://facturacion.zaltafen.com/servicios/soap/registration")> _
        Public ReadOnly Property DLLZaltafen_registration_RegistrationSOAP() As String
            Get
                Return CType(Me("DLLZaltafen_registration_RegistrationSOAP"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://demo-facturacion.zaltafen.com/servicios/soap/utilities")> _
        Public ReadOnly Property DLLZaltafen_utilerias_UtilitiesSOAP() As String
            Get
                Return CType(Me("DLLZaltafen_utilerias_UtilitiesSOAP"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("https://facturacion.zaltafen.com/servicios/soap/utilities")> _
        Public ReadOnly Property DLLZaltafen_utilities_UtilitiesSOAP() As String
            Get
                Return CType(Me("DLLZaltafen_utilities_UtilitiesSOAP"), String)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.DLLZaltafen.My.MySettings
            Get
                Return Global.DLLZaltafen.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

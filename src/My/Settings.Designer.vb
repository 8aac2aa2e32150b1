Partial Friend NotInheritable Class Settings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared defaultInstance As Settings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New Settings()), Settings)

    Public Shared ReadOnly Property [Default]() As Settings
        Get
            Return defaultInstance
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(),
     Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),
     Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8791/FXData.asmx")>
    Public ReadOnly Property Trader_FXRemote_FXData() As String
        Get
            Return CType(Me("Trader_FXRemote_FXData"), String)
        End Get
    End Property
End Class

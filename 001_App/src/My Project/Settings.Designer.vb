' The plug-in's user settings: the dialog's last choices and the thermal calculator's saved inputs.
Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property ArgumentType() As Integer
            Get
                Return CType(Me("ArgumentType"), Integer)
            End Get
            Set
                Me("ArgumentType") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property ArgumentTypeOther() As Integer
            Get
                Return CType(Me("ArgumentTypeOther"), Integer)
            End Get
            Set
                Me("ArgumentTypeOther") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property ArgumentValue() As Double
            Get
                Return CType(Me("ArgumentValue"), Double)
            End Get
            Set
                Me("ArgumentValue") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property NumberOfLines() As Integer
            Get
                Return CType(Me("NumberOfLines"), Integer)
            End Get
            Set
                Me("NumberOfLines") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property Increment() As Double
            Get
                Return CType(Me("Increment"), Double)
            End Get
            Set
                Me("Increment") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property Diameter() As Double
            Get
                Return CType(Me("Diameter"), Double)
            End Get
            Set
                Me("Diameter") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property ThermalArgs() As String
            Get
                Return CType(Me("ThermalArgs"), String)
            End Get
            Set
                Me("ThermalArgs") = Value
            End Set
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property

    End Module
End Namespace

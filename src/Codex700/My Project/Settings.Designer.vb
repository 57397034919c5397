Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' Decimals of the finest step of the moment search: 3 gives 0.001.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("3")> _
        Public Property Schrittweitenbeschraenkung() As Integer
            Get
                Return CType(Me("Schrittweitenbeschraenkung"), Integer)
            End Get
            Set(value As Integer)
                Me("Schrittweitenbeschraenkung") = value
            End Set
        End Property

        ''' <summary>
        ''' Decimals the ratios are rounded to.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("4")> _
        Public Property RatioRunden() As Integer
            Get
                Return CType(Me("RatioRunden"), Integer)
            End Get
            Set(value As Integer)
                Me("RatioRunden") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.Codex700.My.MySettings
            Get
                Return Global.Codex700.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

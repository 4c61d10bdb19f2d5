Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property IPImpressoraTeste() As String
            Get
                Return CType(Me("IPImpressoraTeste"), String)
            End Get
            Set(ByVal value As String)
                Me("IPImpressoraTeste") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("None")> _
        Public ReadOnly Property SerialParityBarcode() As Global.System.IO.Ports.Parity
            Get
                Return CType(Me("SerialParityBarcode"), Global.System.IO.Ports.Parity)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("8")> _
        Public ReadOnly Property SerialDataBitsBarcode() As Integer
            Get
                Return CType(Me("SerialDataBitsBarcode"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("One")> _
        Public ReadOnly Property SerialStopBitsBarcode() As Global.System.IO.Ports.StopBits
            Get
                Return CType(Me("SerialStopBitsBarcode"), Global.System.IO.Ports.StopBits)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.NorviNo.My.MySettings
            Get
                Return Global.NorviNo.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

Option Strict On
Option Explicit On

Namespace My

    ''' <summary>The program's settings: none are kept. My.Settings.Save() is called when the menu closes.</summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared ReadOnly defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.JalviTor.PC.NyuSyoukan.NyuSyoukan.My.MySettings
            Get
                Return Global.JalviTor.PC.NyuSyoukan.NyuSyoukan.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

' Exposes the application settings as My.Settings by returning MySettings.Default on every access,
' so all callers share that one settings object.
Namespace My
    <Global.Microsoft.VisualBasic.HideModuleName()>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Friend Module MySettingsProperty
        <Global.System.ComponentModel.Design.HelpKeyword("My.Settings")>
        Friend ReadOnly Property Settings() As Global.WinSSHTerm.My.MySettings
            Get
                Return Global.WinSSHTerm.My.MySettings.Default
            End Get
        End Property

    End Module
End Namespace

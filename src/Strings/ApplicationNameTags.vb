''' <summary>
''' Texts of the preferences window (PreferencesForm.DependentControls.vb).
''' </summary>
Public NotInheritable Class ApplicationNameTags
    Public NotInheritable Class Preferences
        Public Const CredentialHidePasswordString As String = "Hide password"
        Public Const CredentialShowPasswordString As String = "Show password"
        Public Const BlankPasswordSetText As String = "(no password)"
        ''' <summary>Where PuTTY keeps its trusted host CAs (the registry path).</summary>
        Public Shared ReadOnly Property SpecifyDefaultKeyFilePuTTY As String
            Get
                Return Global.WinSSHTerm.Core.Info.General.PuttyRegistrySshHostCAsBasePath
            End Get
        End Property
        Public Const ColorExistingCustomName As String = "Custom"
        Public Const ColorImportedCustomSchemeName As String = "Imported"
        ''' <summary>Two samples of equal length; a font is monospaced when both measure the same width.</summary>
        Public Const FontMeasureNarrowSample As String = "iiiiiiiiii"
        Public Const FontMeasureWideSample As String = "WWWWWWWWWW"
        Public Const TerminalFontOtherEntry As String = "(other)"
        Public Const TerminalDefaultFontName As String = "Courier New"
        Public Const InvalidPathCharReplacement As String = "_"
        Public Const TerminalWindowTitleExplainDefault As String = Global.WinSSHTerm.Core.Info.General.CustomPuTTYWindowTitle
    End Class
End Class

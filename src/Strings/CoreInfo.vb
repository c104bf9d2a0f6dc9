Namespace Core.Info
    ''' <summary>
    ''' Format and XML constants read as Core.Info.X (Tools/PortableSettingsProvider.vb).
    ''' </summary>
    Public Module InfoConstants
        ''' <summary>Time stamp of a temporary settings copy; safe in a file name.</summary>
        Public Const SessionNameSuffixDateFormat As String = Global.WinSSHTerm.[Property].DatumFormat
        Public Const XmlVersion As String = "1.0"
        Public Const EncodingUTF8 As String = "utf-8"
    End Module
End Namespace

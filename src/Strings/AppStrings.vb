''' <summary>
''' Window names the main window looks for (_MainForm.WindowMessages.vb).
''' </summary>
Public NotInheritable Class AppStrings
    ''' <summary>The window class of a PuTTY terminal window.</summary>
    Public Shared Function PuttyWindowClass() As String
        Return "PuTTY"
    End Function
    ''' <summary>Titles of PuTTY's own pop-up windows.</summary>
    Public Shared Function PuttyPopupTitle1() As String
        Return "PuTTY Fatal Error"
    End Function
    Public Shared Function PuttyPopupTitle2() As String
        Return "PuTTY Security Alert"
    End Function
    ''' <summary>The panels reached with AltGr+F1 to F4.</summary>
    Public Shared Function ShortcutF1() As String
        Return My.Language.strconnectionWindowNameTerminal
    End Function
    Public Shared Function ShortcutF2() As String
        Return My.Language.strconnectionWindowNameSFTP
    End Function
    Public Shared Function ShortcutF3() As String
        Return My.Language.strconnectionWindowNameEditor
    End Function
    Public Shared Function ShortcutF4() As String
        Return My.Language.strconnectionWindowNameRDP
    End Function
End Class

''' <summary>
''' Texts of the PuTTY and WinSCP install dialogs, looked up by key (TR.GetString("key")). An
''' unknown key gives the key itself back.
''' </summary>
Public NotInheritable Class TR

    ''' <summary>
    ''' Built once, when TR is first used: the Language values are copied in at that moment, so
    ''' later changes to them are not seen, and a duplicate key would make Add throw on that first
    ''' use. Values may repeat, as with the two TextBox1 entries.
    ''' </summary>
    Private Shared ReadOnly Texts As New Dictionary(Of String, String) From {
        {"-", My.Resources.EmptyString},
        {"GeneralFont", Language.FontName},
        {"FormPuttyName", "InstallPuttyForm"},
        {"FormWinscpName", "InstallWinSCPForm"},
        {"btnDowloadName", "btnDownload"},
        {"btnDowloadText", Language.TextDownload},
        {"btnDownloadPuTTYWSTName", "btnDownloadPuTTYWST"},
        {"btnDownloadPuTTYWSTText", "Download PuTTY-WST"},
        {"btnInstallName", "btnInstall"},
        {"btnInstallText", Language.TextInstall},
        {"btnSkipName", "btnSkip"},
        {"btnSkipText", Language.TextSkip},
        {"btnSkipToMainViewText", "Skip to the main window"},
        {"btnSpecifyLocationName", "btnCustomLocation"},
        {"btnSpecifyLocationText", Language.UseCustomLocation},
        {"cbxNotAgainName", "cbxNotAgain"},
        {"cbxNotAgainText", Language.cbxNotAgain_2},
        {"txtInfoName", "TextBox1"},
        {"txtInfoPuttyName", "TextBox1"},
        {"msgInstallPuttyNotSuccess", "PuTTY could not be set up."},
        {"msgInstallWinscpNotSuccess", "WinSCP could not be set up."},
        {"msgTip3Title", "Install WinSCP"},
        {"msgTip3Content", "WinSCP, the file transfer client, was not found. Download it, import a downloaded zip file, or choose where it is installed."},
        {"msgTipInstallPuttyTitle", "Install PuTTY"},
        {"msgTipInstallPuttyContent", "PuTTY, the terminal client, was not found. Download it, or choose where it is installed."},
        {"msgTipInstallPuttyContentHelp", vbCrLf & vbCrLf & "Without PuTTY no terminal connection can be opened."},
        {"msgTipPuttyOFDFilter", "PuTTY|putty*|All files|*.*"},
        {"msgTipWinscpOFDFilter", "Zip files (*.zip)|*.zip"},
        {"msgTipCustomWinscpOFDFilter", "WinSCP|WinSCP*|All files|*.*"},
        {"strWinSCPparentDir", IO.Path.DirectorySeparatorChar & "WinSCP"}
    }

    ''' <summary>
    ''' The lookup is case sensitive with the default comparer: GetString("btnSkipText") gives
    ''' Language.TextSkip's value, while "btnskiptext" or an unknown key comes back unchanged, so a
    ''' missing entry shows as its key; a null key throws ArgumentNullException.
    ''' </summary>
    Public Shared Function GetString(key As String) As String
        Dim text As String = Nothing
        ' TryGetValue leaves text at Nothing when the key is not found, which is why the key, not
        ' text, is returned after it.
        If Texts.TryGetValue(key, text) Then Return text
        Return key
    End Function
End Class

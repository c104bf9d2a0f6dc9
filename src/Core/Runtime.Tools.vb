Imports System.IO
Imports WinSSHTerm.Tools

Namespace Core
''' <summary>
''' The helper programs the program drives: whether each is present where the settings point,
''' and the install dialogs for the ones that are missing.
''' </summary>
Partial Public Class Runtime

    ''' <summary>
    ''' The version of each configured tool, by its path, as Misc.collectBinaryInfo found it
    ''' (empty when the file has no version resource).
    ''' </summary>
    Public Shared BinaryVersionList As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>
    ''' Checks the configured tools (after the preferences are saved, and at start). The terminal
    ''' client is always needed, so its install dialog opens whenever it is missing; the file-transfer
    ''' client, the X server and the key agent are checked only while their CheckFor setting is on,
    ''' which each install dialog's skip can turn off. Then sets PuttyVersionIsGreaterOrEqual_0_77
    ''' from the terminal client's version.
    ''' </summary>
    Public Shared Sub checkBinaries()
        Try
            If Not File.Exists(Misc.getConfiguredPuTTYPath()) Then
                Using installForm As New InstallPuttyForm()
                    installForm.ShowDialog()
                End Using
            End If
            If My.Settings.CheckForWinSCP AndAlso Not File.Exists(Misc.getConfiguredWinscpPath()) Then
                Using installForm As New InstallWinSCPForm()
                    installForm.ShowDialog()
                End Using
            End If
            If My.Settings.CheckForXServer AndAlso Not File.Exists(Misc.getConfiguredVcxsrvPath()) Then
                Using installForm As New InstallXServerForm()
                    installForm.ShowDialog()
                End Using
            End If
            If My.Settings.CheckForPageant AndAlso Not File.Exists(Misc.getConfiguredPageantPath()) Then
                Using installForm As New InstallPageantForm()
                    installForm.ShowDialog()
                End Using
            End If

            Misc.collectBinaryInfo()
            PuttyVersionIsGreaterOrEqual_0_77 = IsVersionGreaterOrEqual(Misc.getConfiguredPuTTYPath(), Info.General.PuttyCurrentMajorVersion, Info.General.PuttyCurrentMinorVersion)
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, ex.Message, False)
        End Try
    End Sub

    ''' <summary>
    ''' True when the version collected for the tool at toolPath is at least major.minor; False
    ''' when none was collected or it cannot be read.
    ''' </summary>
    Public Shared Function IsVersionGreaterOrEqual(toolPath As String, major As Integer, minor As Integer) As Boolean
        Dim versionText As String = Nothing
        If Not BinaryVersionList.TryGetValue(toolPath, versionText) OrElse String.IsNullOrEmpty(versionText) Then Return False
        Dim version As Version = Nothing
        If Not Version.TryParse(versionText, version) Then Return False
        Return version.Major > major OrElse (version.Major = major AndAlso version.Minor >= minor)
    End Function

End Class
End Namespace

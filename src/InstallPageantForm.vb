' Offers ways to provide Pageant when it is missing: copy a chosen executable to the tools path,
' record a custom location in settings, open the download link, or skip and optionally turn off
' the check. The install and custom-location buttons share one file dialog set up in the
' constructor.
Imports WinSSHTerm.My.Resources

Public Class InstallPageantForm
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        TextBox1.Text = Language.AgentTextPageant
        ofdPageantExecPath.Filter = Language.PageantCustomFilter
        ofdPageantExecPath.Multiselect = False
        ofdPageantExecPath.RestoreDirectory = True
    End Sub

    Private Sub btnInstall_Click(sender As Object, e As EventArgs) Handles btnInstall.Click
        If ofdPageantExecPath.ShowDialog = DialogResult.OK Then
            Try
                DisableDownloadbuttons()
                Me.Cursor = Cursors.WaitCursor
                ' File.Copy without overwrite throws if the target already exists; the handler
                ' then re-enables the buttons, logs an error and leaves the form open.
                IO.File.Copy(ofdPageantExecPath.FileName, Core.Info.General.PageantToolsPath)
                Me.Cursor = Cursors.Default
                Me.Close()
            Catch ex As Exception
                EnableDownloadbuttons()
                Cursor = Cursors.Default
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, Language.PageantCustomFailed, False)
            End Try
        End If
    End Sub

    Private Sub DisableDownloadbuttons()
        btnInstall.Enabled = False
        btnSkip.Enabled = False
        cbxNotAgain.Enabled = False
    End Sub

    Private Sub EnableDownloadbuttons()
        btnInstall.Enabled = True
        btnSkip.Enabled = True
        cbxNotAgain.Enabled = True
    End Sub

    Private Sub btnSkip_Click(sender As Object, e As EventArgs) Handles btnSkip.Click

        If cbxNotAgain.Checked Then
            ' The check is switched off only when the box is ticked.
            Global.WinSSHTerm.My.Settings.CheckForPageant = False
        End If
        Me.Close()
    End Sub

    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        Tools.Misc.showDownloadLink(Core.Info.General.URLPageant)
    End Sub

    Private Sub btnCustomLocation_Click(sender As Object, e As EventArgs) Handles btnCustomLocation.Click
        If ofdPageantExecPath.ShowDialog = DialogResult.OK Then

            ' No file is copied here; only the chosen path and the enable flag are written to
            ' settings.
            Global.WinSSHTerm.My.Settings.PageantCustomLocationEnabled = True
            Global.WinSSHTerm.My.Settings.PageantCustomLocation = ofdPageantExecPath.FileName
            Me.Close()

        End If

    End Sub
End Class

''' <summary>
''' Offers three ways to make a PuTTY executable available: copying a user-picked executable into
''' the PuTTY tools path, storing a custom location in the settings, or skipping. The constructor
''' fills the help text and prepares the one file dialog that both the install and the
''' custom-location handlers reuse. During a copy, Disable and Enable toggle the three main buttons.
''' A failure re-enables them and leaves the form open, while success or either other choice closes
''' it.
''' </summary>
Public Class InstallPuttyForm

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        TextBox1.Text = TR.GetString("msgTipInstallPuttyContent")
        TextBox1.Text += TR.GetString("msgTipInstallPuttyContentHelp")

        Dim displayDownloadPath As String = Tools.Misc.downloadPathHelper()

        ofdPuTTYexecPath.Filter = TR.GetString("msgTipPuttyOFDFilter")
        ofdPuTTYexecPath.CheckFileExists = True
        ofdPuTTYexecPath.FileName = Utils.whitespace
        ofdPuTTYexecPath.Multiselect = False
        ofdPuTTYexecPath.InitialDirectory = displayDownloadPath
    End Sub


    Private Sub btnInstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInstall.Click
        If ofdPuTTYexecPath.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                Disable()

                Me.Cursor = Cursors.WaitCursor

                'copy the user imported putty.exe to the putty tools path
                System.IO.File.Copy(ofdPuTTYexecPath.FileName, Core.Info.General.PuttyToolsPath)

                Me.Cursor = Cursors.Default

                ' The form closes only after the copy succeeded. File.Copy is called without the
                ' overwrite flag, so it throws if a file already exists at the destination, and
                ' control then goes to the Catch instead.
                Me.Close()

            Catch ex As Exception
                Enable()
                Me.Cursor = Cursors.Default
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, TR.GetString("msgInstallPuttyNotSuccess"), False)
            End Try
        End If
    End Sub

    Private Sub Disable()
        btnInstall.Enabled = False
        btnSkipToMainView.Enabled = False
        btnDownloadPuTTY.Enabled = False
    End Sub

    Private Sub Enable()
        btnInstall.Enabled = True
        btnSkipToMainView.Enabled = True
        btnDownloadPuTTY.Enabled = True
    End Sub

    Private Sub btnSkipToMainView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSkipToMainView.Click
        Me.Close()
    End Sub

    Private Sub btnDownloadPuTTY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownloadPuTTY.Click
        Tools.Misc.showDownloadLink(Core.Info.General.URLPuTTY)
    End Sub

    Private Sub btnDownloadPuTTYWST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownloadPuTTYWST.Click
        Tools.Misc.showDownloadLink(Core.Info.General.URLPuTTYWST)
    End Sub

    Private Sub btnCustomLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomLocation.Click
        If ofdPuTTYexecPath.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Nothing is copied here; only the enable flag and the chosen path are written to the
            ' user settings.
            My.Settings.TerminalCustomPuttyLocationEnabled = True
            My.Settings.TerminalCustomPuttyLocation = ofdPuTTYexecPath.FileName
            Me.Close()
        End If
    End Sub
End Class

' Lets the user install WinSCP by extracting a chosen zip archive into a subfolder of the tools
' path, register a custom WinSCP executable, or skip. The install handler reads the archive's
' central directory with ZipStorer and extracts each entry. It rejects any entry whose resolved
' path would fall outside the destination folder. Disable and Enable lock the install button, the
' skip button and the checkbox while extraction runs and restore them on failure, when the form
' stays open and an error message is reported.
Imports WinSSHTerm.Utils

Public Class InstallWinSCPForm

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        TextBox1.Text = TR.GetString("msgTip3Content")
        ofdWinSCPexecPath.Filter = TR.GetString("msgTipWinscpOFDFilter")
        ofdWinSCPexecPath.Multiselect = False
        ofdWinSCPexecPath.RestoreDirectory = True
        ofdWinSCPCustomExecPath.Filter = TR.GetString("msgTipCustomWinscpOFDFilter")
        ofdWinSCPCustomExecPath.Multiselect = False
        ofdWinSCPCustomExecPath.RestoreDirectory = True
    End Sub

    Private Sub btnInstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInstall.Click
        If ofdWinSCPexecPath.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try

                Disable()

                Me.Cursor = Cursors.WaitCursor

                'extract user imported winscp zip to the tools path
                Dim dest As String = Core.Info.General.ToolsPath & TR.GetString("strWinSCPparentDir")
                ' CreateDirectory does nothing if the folder already exists, so a repeated install
                ' extracts into the same folder.
                System.IO.Directory.CreateDirectory(dest)

                Dim zipTool As Tools.ZipStorer = Tools.ZipStorer.Open(ofdWinSCPexecPath.FileName, IO.FileAccess.Read)
                Try
                    Dim zipTool_dir As System.Collections.Generic.List(Of Tools.ZipStorer.ZipFileEntry) = zipTool.ReadCentralDir()
                    Dim strFilePath As String = TR.GetString("-")
                    Dim destRoot As String = System.IO.Path.GetFullPath(dest)
                    ' The trailing separator makes the prefix test below exact: a root of
                    ' C:\Tools\X without it would also accept C:\Tools\X2\a.exe.
                    If Not destRoot.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) Then
                        destRoot &= System.IO.Path.DirectorySeparatorChar
                    End If
                    For Each entryTool As Tools.ZipStorer.ZipFileEntry In zipTool_dir
                        strFilePath = System.IO.Path.GetFullPath(System.IO.Path.Combine(dest, entryTool.FilenameInZip))
                        ' An entry containing .. or a rooted name resolves outside destRoot; for
                        ' example, ..\a.exe lands beside the folder. Throwing aborts the remaining
                        ' entries and goes to the outer Catch, and entries extracted earlier stay
                        ' on disk.
                        If Not strFilePath.StartsWith(destRoot, StringComparison.OrdinalIgnoreCase) Then
                            Throw New System.IO.IOException(entryTool.FilenameInZip)
                        End If
                        zipTool.ExtractFile(entryTool, strFilePath)
                    Next
                Finally
                    ' Runs after success and after the rejection throw, so the archive handle is
                    ' released before the outer Catch reports the error.
                    zipTool.Close()
                End Try

                Me.Cursor = Cursors.Default

                Me.Close()
            Catch ex As Exception
                Enable()
                Me.Cursor = Cursors.Default
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, TR.GetString("msgInstallWinscpNotSuccess"), False)
            End Try
        End If
    End Sub

    Private Sub Disable()
        btnInstall.Enabled = False
        btnSkip.Enabled = False
        cbxNotAgain.Enabled = False
    End Sub

    Private Sub Enable()
        btnInstall.Enabled = True
        btnSkip.Enabled = True
        cbxNotAgain.Enabled = True
    End Sub

    Private Sub btnSkip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSkip.Click
        ' The checkbox is read only here; installing or choosing a custom location leaves
        ' CheckForWinSCP unchanged.
        If cbxNotAgain.Checked Then
            My.Settings.CheckForWinSCP = False
        End If
        Me.Close()
    End Sub

    Private Sub btnDowload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        Tools.Misc.showDownloadLink(Core.Info.General.URLWinSCP)
    End Sub

    Private Sub btnCustomLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomLocation.Click
        If ofdWinSCPCustomExecPath.ShowDialog = Windows.Forms.DialogResult.OK Then
            My.Settings.CopyFilesCustomWinscpLocationEnabled = True
            My.Settings.CopyFilesCustomWinscpLocation = ofdWinSCPCustomExecPath.FileName
            Me.Close()
        End If
    End Sub
End Class

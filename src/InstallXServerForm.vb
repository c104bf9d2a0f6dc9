' Dialog that offers four ways to provide an X server: extract a chosen zip archive into the tools
' folder, skip the prompt, open a download link, or point to a custom executable. Installing
' disables the start buttons while extraction runs. The buttons are re-enabled only if extraction
' fails, and a successful extraction closes the form. Skipping and choosing a custom location
' record their choice in My.Settings before closing.
Imports System.IO
Imports System.Windows.Forms
Imports WinSSHTerm.Core
Imports WinSSHTerm.Core.Runtime
Imports WinSSHTerm.Tools

Public Class InstallXServerForm


    Public Sub New()
        InitializeComponent()
        TextBox1.Text = strInstallXServer
        ofdXServerExecPath.Filter = "Zip Files|*.zip"
        ofdXServerExecPath.Multiselect = False
        ofdXServerExecPath.CheckFileExists = True
        ofdXServerExecPath.FileName = String.Empty
        ofdXServerExecPath.RestoreDirectory = True
        ofdCustomXServerExecPath.Filter = strTheVcxsrvExe
        ofdCustomXServerExecPath.Multiselect = False
        ofdCustomXServerExecPath.CheckFileExists = True
        ofdCustomXServerExecPath.FileName = String.Empty
        ofdCustomXServerExecPath.RestoreDirectory = True
    End Sub

    Private Sub btnInstall_Click(sender As Object, e As EventArgs) Handles btnInstall.Click
        If ofdXServerExecPath.ShowDialog() = DialogResult.OK Then
            ' Xserver auswählen
            Try
                disableStartButtons()
                Me.Cursor = Cursors.WaitCursor
                Dim toolsPath As String = Core.Info.General.ToolsPath
                ' Creates the tools folder if it is missing and leaves an existing one as it is,
                ' so the extracted files have a target.
                System.IO.Directory.CreateDirectory(toolsPath)
                Dim toolsFullPath As String = System.IO.Path.GetFullPath(toolsPath)
                ' The trailing separator keeps the prefix check below strict:
                ' "C:\App\ToolsX\a.exe" starts with "C:\App\Tools" but not with "C:\App\Tools\".
                If Not toolsFullPath.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) Then
                    toolsFullPath &= System.IO.Path.DirectorySeparatorChar
                End If
                Dim ZipToUnpack As ZipStorer = ZipStorer.Open(ofdXServerExecPath.FileName, FileAccess.Read)
                Try

                    ' Wir lassen uns das Inhaltsverzeichnis in dem gerade geöffneten Zip-Archiv anzeigen.
                    Dim zipdir As List(Of ZipStorer.ZipFileEntry) = ZipToUnpack.ReadCentralDir()
                    Dim FileName As String = String.Empty
                    For Each zfe As ZipStorer.ZipFileEntry In zipdir
                        ' Dateiname aus zipdir
                        FileName = System.IO.Path.GetFullPath(System.IO.Path.Combine(toolsPath, zfe.FilenameInZip))
                        If Not FileName.StartsWith(toolsFullPath, StringComparison.OrdinalIgnoreCase) Then
                            Continue For
                        End If
                        ' Datei extrahieren
                        ZipToUnpack.ExtractFile(zfe, FileName)
                    Next
                Finally
                    ' Runs even when an extraction throws, so the archive is closed before the
                    ' outer Catch re-enables the buttons. Files already written stay in place.
                    ZipToUnpack.Close()
                End Try
                Me.Cursor = Cursors.Default
                Me.Close()
            Catch ex As Exception
                ' Lets the user retry or choose another option after a failed open or extraction.
                ' The error is reported through MessageCollector instead of a dialog.
                enableStartButtons()
                Me.Cursor = Cursors.Default
                MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, strMsgExtractCompFailed, False)
            End Try
        End If
    End Sub

    Private Sub disableStartButtons()
        btnInstall.Enabled = False
        btnSkip.Enabled = False
        cbxNotAgain.Enabled = False
    End Sub

    Private Sub enableStartButtons()
        btnInstall.Enabled = True
        btnSkip.Enabled = True
        cbxNotAgain.Enabled = True
    End Sub

    Private Sub btnSkip_Click(sender As Object, e As EventArgs) Handles btnSkip.Click
        ' The setting is cleared only when the checkbox is ticked. Otherwise the form just closes
        ' and the prompt can appear again.
        If cbxNotAgain.Checked Then
            My.Settings.CheckForXServer = False
        End If
        Me.Close()
    End Sub

    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        Tools.Misc.showDownloadLink(Info.General.URLXServer)
    End Sub

    Private Sub btnCustomLocation_Click(sender As Object, e As EventArgs) Handles btnCustomLocation.Click
        ' Cancelling the dialog leaves the form open and the settings unchanged.
        If ofdCustomXServerExecPath.ShowDialog = DialogResult.OK Then
            My.Settings.XServerCustomVcxsrvLocationEnabled = True
            My.Settings.XServerCustomVcxsrvLocation = ofdCustomXServerExecPath.FileName
            Me.Close()
        End If
    End Sub
End Class

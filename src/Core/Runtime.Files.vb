Imports System.IO
Imports System.Net
Imports System.Security
Imports WinSSHTerm.Tools

Namespace Core
Partial Public Class Runtime

#Region "Connections file"
    ''' <summary>
    ''' Start: fills the new tree with the local connections file (when it exists) and then with
    ''' the shared connections (when they are switched on). The lists and the counter start empty,
    ''' because Config.Connections.Load only adds to them. The menu bar's connections list follows.
    ''' </summary>
    Public Shared Sub LoadConnections()
        Try
            ConnectionList.Clear()
            ContainerList.Clear()
            My.Application.amountOfConnectionNodes = 0
            Dim connectionsFile As String = LocalConnectionsFileName()
            If File.Exists(connectionsFile) Then
                Dim conLoad As New Global.WinSSHTerm.Config.Connections.Load()
                conLoad.ConnectionFileName = connectionsFile
                conLoad.ConnectionList = ConnectionList
                conLoad.ContainerList = ContainerList
                conLoad.Connections(False)
            End If
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strTheError & ex.Message, False)
        End Try
        If My.Settings.ConnectionsSharedFileEnabled Then
            LoadSharedConnections()
        End If
        My.Forms._MainForm.updateXShellPopupMenuItem()
    End Sub

    ''' <summary>
    ''' The local connections file: the one SaveConnections writes and LoadConnections reads.
    ''' </summary>
    Public Shared Function LocalConnectionsFileName() As String
        Return Info.Connections.DefaultConnectionsPath & Path.DirectorySeparatorChar & Info.Connections.DefaultConnectionsFileName & Info.Connections.DefaultConnectionsFileExt
    End Function

    ''' <summary>
    ''' Shared connections come from a file (ConnectionsSharedFileLoadType 0) or a URL (1). The
    ''' source is copied into a cache file in the connections folder first; when the source can't
    ''' be reached, the cache of the last good copy is loaded instead. Load marks them shared.
    ''' </summary>
    Public Shared Sub LoadSharedConnections()
        Dim cacheFile As String
        Try
            If My.Settings.ConnectionsSharedFileLoadType = 1 Then
                cacheFile = Info.Connections.DefaultConnectionsPath & Path.DirectorySeparatorChar & Info.Connections.CachedSharedConnectionsFileFromWeb & Info.Connections.DefaultConnectionsFileExt
                Try
                    DownloadSharedConnections(My.Settings.ConnectionsSharedFileURL, cacheFile)
                Catch ex As Exception
                    If My.Settings.ConnectionsWebRequestShowErrorDetails Then
                        MessageCollector.AddMessage(MsgClass.WarningMsg, Language.strSharedConnectionsLoadFailed & ex.Message, False)
                    Else
                        MessageCollector.AddMessage(MsgClass.WarningMsg, Language.strSharedConnectionsLoadFailed & My.Settings.ConnectionsSharedFileURL, False)
                    End If
                End Try
            Else
                cacheFile = Info.Connections.DefaultConnectionsPath & Path.DirectorySeparatorChar & Info.Connections.CachedSharedConnectionsFileFromFileSytem & Info.Connections.DefaultConnectionsFileExt
                Try
                    File.Copy(My.Settings.ConnectionsSharedFilePath, cacheFile, True)
                Catch ex As Exception
                    MessageCollector.AddMessage(MsgClass.WarningMsg, Language.strSharedConnectionsLoadFailed & ex.Message, False)
                End Try
            End If
            If File.Exists(cacheFile) Then
                Dim conLoad As New Global.WinSSHTerm.Config.Connections.Load()
                conLoad.ConnectionFileName = cacheFile
                conLoad.ConnectionList = ConnectionList
                conLoad.ContainerList = ContainerList
                conLoad.Connections(True)
            End If
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strSharedConnectionsLoadFailed & ex.Message, False)
        End Try
    End Sub

    ''' <summary>
    ''' Downloads the shared connections file with MyWebClient (5 s timeout), with HTTP basic
    ''' authentication and without the certificate check where the settings say so.
    ''' </summary>
    Public Shared Sub DownloadSharedConnections(url As String, targetFile As String)
        Dim oldCallback As Global.System.Net.Security.RemoteCertificateValidationCallback = ServicePointManager.ServerCertificateValidationCallback
        Try
            If Not My.Settings.ConnectionsWebRequestValidateCerts Then
                ServicePointManager.ServerCertificateValidationCallback = Function(s, cert, chain, errors) True
            End If
            Using client As New MyWebClient()
                If My.Settings.ConnectionsWebRequestEnableHttpBasicAuth Then
                    client.Credentials = New NetworkCredential(My.Settings.ConnectionWebRequestHttpBasicAuthUser, AesCrypt.DecryptCached(My.Settings.ConnectionWebRequestHttpBasicAuthPassword))
                End If
                Dim content As Byte() = client.DownloadData(url)
                File.WriteAllBytes(targetFile, content)
            End Using
        Finally
            ServicePointManager.ServerCertificateValidationCallback = oldCallback
        End Try
    End Sub

    ''' <summary>File > Reload shared connections: the shared top-level nodes go, and are loaded anew.</summary>
    Public Shared Sub ReloadSharedConnections()
        Try
            Dim tv As MyTreeView = Windows.treeForm.tvConnections
            For i As Integer = tv.Nodes.Count - 1 To 0 Step -1
                Dim conInfo As ConnectionInfo = TryCast(tv.Nodes(i).Tag, ConnectionInfo)
                Dim contInfo As ContainerInfo = TryCast(tv.Nodes(i).Tag, ContainerInfo)
                If contInfo IsNot Nothing Then conInfo = contInfo.ConnectionInfo
                If conInfo IsNot Nothing AndAlso conInfo.IsSharedConnection Then
                    tv.Nodes.RemoveAt(i)
                End If
            Next
            If My.Settings.ConnectionsSharedFileEnabled Then
                LoadSharedConnections()
            End If
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strTheError & ex.Message, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the tree as a shared connections file: export 1 (encrypted with the shared
    ''' password, ConnectionsSharedFileMP) or export 2 (plain XML). When a top-level node is shared,
    ''' only the shared ones are written (Save decides).
    ''' </summary>
    Public Shared Function ExportConnections(fileName As String, encrypted As Boolean) As Boolean
        If encrypted AndAlso String.IsNullOrEmpty(AesCrypt.DecryptCached(My.Settings.ConnectionsSharedFileMP)) Then
            MessageCollector.AddMessage(MsgClass.WarningMsg, StringTable.MsgNoSharedFilePassword(), False)
            Return False
        End If
        Dim conSave As New Global.WinSSHTerm.Config.Connections.Save()
        conSave.ConnectionFileName = fileName
        conSave.ConnectionList = ConnectionList
        conSave.ContainerList = ContainerList
        conSave.export = If(encrypted, 1, 2)
        Return conSave.Save(False)
    End Function

    ''' <summary>File > Export shared connections: the file dialog's first filter writes it encrypted, the second plain.</summary>
    Public Shared Sub ExportSharedConnections()
        Try
            Using dlg As New SaveFileDialog()
                dlg.Filter = Language.strExportSharedFilter
                dlg.FilterIndex = 1
                If dlg.ShowDialog() = DialogResult.OK Then
                    ExportConnections(dlg.FileName, dlg.FilterIndex = 1)
                End If
            End Using
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strTheError & ex.Message, False)
        End Try
    End Sub
#End Region

#Region "Master password"
    ''' <summary>
    ''' The key file's fourth line, when a master password is set: the membership text encrypted
    ''' with the master password. It lets the program check a password without keeping it.
    ''' </summary>
    Private Shared Function KeyFilePath() As String
        Return Info.Connections.DefaultConnectionsPath & Path.DirectorySeparatorChar & Info.Settings.KeyFileName
    End Function

    Public Shared Function MasterPasswordCheckValue() As String
        Dim lines As String() = File.ReadAllLines(KeyFilePath())
        If lines.Length > 3 Then Return lines(3)
        Return String.Empty
    End Function

    ''' <summary>True when mp decrypts the key file's check value to the membership text.</summary>
    Public Shared Function MasterPasswordMatches(mp As SecureString) As Boolean
        Try
            Dim checkValue As String = MasterPasswordCheckValue()
            If String.IsNullOrEmpty(checkValue) OrElse AesCrypt.IsSecureStringNullOrEmpty(mp) Then Return False
            Return AesCrypt.DecryptWithMP(checkValue, mp) = [Property].DefaultMasterPasswordString
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Stores (or, with an empty password, removes) the check value in the key file, and keeps the
    ''' password in MasterPasswordSecureString for the password editor.
    ''' </summary>
    Public Shared Sub StoreMasterPassword(mp As SecureString)
        Dim lines As New List(Of String)(File.ReadAllLines(KeyFilePath()).Take(3))
        If AesCrypt.IsSecureStringNullOrEmpty(mp) Then
            MasterPasswordSecureString = Nothing
        Else
            lines.Add(AesCrypt.EncryptWithMP([Property].DefaultMasterPasswordString, mp))
            MasterPasswordSecureString = mp
        End If
        File.WriteAllLines(KeyFilePath(), lines)
    End Sub

    ''' <summary>
    ''' At launch (MyApplication_Startup): when the key file holds a master password, it is asked
    ''' for until it is right; Cancel ends the program.
    ''' </summary>
    Public Shared Sub AskMasterPasswordAtLaunch()
        Try
            If String.IsNullOrEmpty(MasterPasswordCheckValue()) Then Return
        Catch ex As Exception
            Return
        End Try
        While True
            Using f As New AskMasterPasswordAfterAppLaunch()
                If f.ShowDialog() <> DialogResult.OK Then
                    Environment.Exit(0)
                End If
                If MasterPasswordMatches(f.EnteredPassword) Then
                    MasterPasswordSecureString = f.EnteredPassword
                    Return
                End If
                MsgBox(Language.strMasterPasswordWrong, MsgBoxStyle.Exclamation)
            End Using
        End While
    End Sub

    Private Shared Function AskPassword(title As String) As SecureString
        Using f As New AskMasterPasswordAfterAppLaunch()
            f.Text = title
            If f.ShowDialog() = DialogResult.OK Then
                Return If(f.EnteredPassword, New SecureString())
            End If
        End Using
        Return Nothing
    End Function

    ''' <summary>
    ''' File > Set master password: the current one first (when set), then the new one twice. An
    ''' empty new password removes it.
    ''' </summary>
    Public Shared Sub SetMasterPassword()
        Try
            If Not String.IsNullOrEmpty(MasterPasswordCheckValue()) Then
                Dim current As SecureString = AskPassword(Language.strMasterPasswordCurrent)
                If current Is Nothing Then Return
                If Not MasterPasswordMatches(current) Then
                    MsgBox(Language.strMasterPasswordWrong, MsgBoxStyle.Exclamation)
                    Return
                End If
            End If
            Dim newPassword As SecureString = AskPassword(Language.strMasterPasswordNew)
            If newPassword Is Nothing Then Return
            Dim repeated As SecureString = AskPassword(Language.strMasterPasswordRepeat)
            If repeated Is Nothing Then Return
            If newPassword.Length <> repeated.Length OrElse (newPassword.Length > 0 AndAlso Not AesCrypt.SecureStringEqualsSecureString(newPassword, repeated)) Then
                MsgBox(Language.strMasterPasswordMismatch, MsgBoxStyle.Exclamation)
                Return
            End If
            StoreMasterPassword(newPassword)
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strTheError & ex.Message, False)
        End Try
    End Sub
#End Region

#Region "Backup"
    ''' <summary>The four files a backup holds: connections, settings, key file and layout.</summary>
    Private Shared Function BackupFiles() As String()
        Return {LocalConnectionsFileName(),
                Path.Combine(Info.Settings.SettingsPath, AppInfo.SettingsFileName()),
                KeyFilePath(),
                Info.Settings.SettingsPath & Path.DirectorySeparatorChar & Info.Settings.LayoutFileName}
    End Function

    ''' <summary>Writes the BackupPb record of the four files (a missing file stays Nothing).</summary>
    Public Shared Sub WriteBackup(fileName As String)
        Dim files As String() = BackupFiles()
        Dim texts(3) As String
        For i As Integer = 0 To 3
            If File.Exists(files(i)) Then texts(i) = File.ReadAllText(files(i))
        Next
        Dim backup As New Global.WinSSHTerm.Config.BackupPb With {.cS = texts(0), .pS = texts(1), .kS = texts(2), .lS = texts(3)}
        Using fs As New FileStream(fileName, FileMode.Create)
            ProtoBuf.Serializer.Serialize(fs, backup)
        End Using
    End Sub

    ''' <summary>
    ''' Lays each file of the backup beside its original with ConfigRestoreFilesAppendix;
    ''' MyApplication_Startup swaps them in at the next start.
    ''' </summary>
    Public Shared Sub WriteRestoreFiles(fileName As String)
        Dim backup As Global.WinSSHTerm.Config.BackupPb
        Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read)
            backup = ProtoBuf.Serializer.Deserialize(Of Global.WinSSHTerm.Config.BackupPb)(fs)
        End Using
        Dim files As String() = BackupFiles()
        Dim texts As String() = {backup.cS, backup.pS, backup.kS, backup.lS}
        For i As Integer = 0 To 3
            If texts(i) IsNot Nothing Then
                File.WriteAllText(files(i) & Info.General.ConfigRestoreFilesAppendix, texts(i))
            End If
        Next
    End Sub

    ''' <summary>File > Backup > Save: the connections are saved first, so the backup holds the tree as shown.</summary>
    Public Shared Sub BackupSave()
        Try
            Using dlg As New SaveFileDialog()
                dlg.Filter = Language.strBackupFilter
                If dlg.ShowDialog() = DialogResult.OK Then
                    SaveConnections(False)
                    WriteBackup(dlg.FileName)
                End If
            End Using
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strTheError & ex.Message, False)
        End Try
    End Sub

    ''' <summary>File > Backup > Restore.</summary>
    Public Shared Sub BackupRestore()
        Try
            Using dlg As New OpenFileDialog()
                dlg.Filter = Language.strBackupFilter
                If dlg.ShowDialog() = DialogResult.OK Then
                    WriteRestoreFiles(dlg.FileName)
                    MessageCollector.AddMessage(MsgClass.InfoMsg, Language.strBackupRestoreAtNextStart, False)
                End If
            End Using
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strTheError & ex.Message, False)
        End Try
    End Sub
#End Region

End Class
End Namespace

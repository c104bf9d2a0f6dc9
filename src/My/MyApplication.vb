Imports System.IO
Imports System.Threading
Imports WinSSHTerm.Core
Imports Microsoft.VisualBasic.ApplicationServices
Imports WinSSHTerm.Tools

Namespace My

    Partial Class MyApplication

        ''' <summary>
        ''' The connections file last loaded, and the count of connection nodes loaded so far.
        ''' </summary>
        Public Property ConnectionsFileName As String
        Public Property amountOfConnectionNodes As Integer

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As StartupEventArgs) Handles Me.Startup
            ' Core.Runtime initialisieren
            Try
                Dim mutexName As String = AppInfo.MutexName()
                Dim createdNew As Boolean = False
                ' The handle must stay open for the named mutex to exist, so it is stored in
                ' Runtime rather than a local. createdNew is False when another running copy
                ' already holds the name.
                Runtime.MutexWinSSHTerm = New Mutex(False, mutexName, createdNew)
                ' The framework allows several instances, so a second copy still starts; this flag
                ' only records that it is not the first.
                If createdNew Then
                    ' weiter geht hier
                    Runtime.IsMasterInstance = True
                Else
                    ' wir sind zum zweiten Mal Hier
                    Runtime.IsMasterInstance = False
                End If
            Catch ex As Exception
                ' Wenn die System-Mutex verhindert wird. (eher unwahrscheinlich)
            End Try

            ' Change AssemblyResolve-Method to load embedded dll's
            AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf EmbeddedManagedDll.AssemblyResolve

            '  check if config path is writeable
            Dim testStream As FileStream = Nothing
            Try
                ' A one-byte buffer and DeleteOnClose mean the probe file disappears when Finally
                ' closes it, so only the permission is tested.
                testStream = File.Create(Path.Combine(WinSSHTerm.Core.Info.General.HomePath, AppInfo.WriteTestFileName()), 1, FileOptions.DeleteOnClose)
            Catch accessEx As UnauthorizedAccessException
                MsgBox(AppInfo.ConfigPathNotWritableMessage() & WinSSHTerm.Core.Info.General.HomePath, MsgBoxStyle.Critical)
                Environment.Exit(1)
            Catch otherEx As Exception
                MsgBox(AppInfo.ConfigPathErrorMessage() & WinSSHTerm.Core.Info.General.HomePath, MsgBoxStyle.Critical)
                Environment.Exit(1)
            Finally
                If testStream IsNot Nothing Then
                    testStream.Close()
                End If
            End Try

            ' check if profile path exist
            If Not Directory.Exists(WinSSHTerm.Core.Info.Connections.DefaultConnectionsPath) Then
                Directory.CreateDirectory(WinSSHTerm.Core.Info.Connections.DefaultConnectionsPath)
            Else
                ' For Restore-Function added with option to overwrite existing settings file
                Dim restoreAppendix As String = WinSSHTerm.Core.Info.General.ConfigRestoreFilesAppendix
                Dim filePath As String = WinSSHTerm.Core.Info.Connections.DefaultConnectionsPath & AppInfo.DirectorySeparator() & WinSSHTerm.Core.Info.Connections.DefaultConnectionsFileName & WinSSHTerm.Core.Info.Connections.DefaultConnectionsFileExt

                ' File.Move fails if the target exists, so the old file is deleted first. Restores
                ' only run when the connections folder already existed.
                If File.Exists(filePath & restoreAppendix) Then
                    ' delete old settings and rename restore file
                    If File.Exists(filePath) Then
                        File.Delete(filePath)
                    End If
                    File.Move(filePath & restoreAppendix, filePath)
                End If

                filePath = WinSSHTerm.Core.Info.Settings.SettingsPath & AppInfo.DirectorySeparator() & WinSSHTerm.Core.Info.Settings.LayoutFileName

                If File.Exists(filePath & restoreAppendix) Then
                    ' delete old settings and rename restore file
                    If File.Exists(filePath) Then
                        File.Delete(filePath)
                    End If
                    File.Move(filePath & restoreAppendix, filePath)
                End If

                filePath = Path.Combine(WinSSHTerm.Core.Info.Settings.SettingsPath, AppInfo.SettingsFileName())
                If File.Exists(filePath & restoreAppendix) Then
                    ' delete old settings and rename restore file
                    If File.Exists(filePath) Then
                        File.Delete(filePath)
                    End If
                    File.Move(filePath & restoreAppendix, filePath)
                End If

                ' The key file lives in the connections folder, not the settings folder. It must
                ' be restored before LoadKeyFile reads it.
                filePath = WinSSHTerm.Core.Info.Connections.DefaultConnectionsPath & AppInfo.DirectorySeparator() & WinSSHTerm.Core.Info.Settings.KeyFileName
                If File.Exists(filePath & restoreAppendix) Then
                    ' delete old settings and rename restore file
                    If File.Exists(filePath) Then
                        File.Delete(filePath)
                    End If
                    File.Move(filePath & restoreAppendix, filePath)
                End If
            End If

            ' set user setting path to install dir
            Dim provider As New PortableSettingsProvider()
            ' The provider is added before any My.Settings value is read, so restored settings
            ' files beside the program are what load.
            My.Settings.Providers.Add(provider)
            For Each p As Object In My.Settings.Properties
                ' Late-bound set of each property's provider by name.
                CallByName(p, AppInfo.ProviderPropertyName(), CallType.Set, provider)
            Next
            ' initialize decryption
            AesCrypt.Init()

            ' check keyfile
            Runtime.LoadKeyFile()
            Runtime.AskMasterPasswordAtLaunch()

            ' offer to install the tools that are missing
            Runtime.checkBinaries()

            ' set standard tab-layout to inverse value of setting
            Runtime.StandardTabLayoutEnabled = Not My.Settings.GeneralUseDarkTabLayout

        End Sub

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shutdown

        End Sub

    End Class

End Namespace

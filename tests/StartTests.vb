Imports WinSSHTerm.Core
Imports WinSSHTerm.Tools

''' <summary>
''' Starts the program's main window and its key file.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainWindowOpensWithTheTreeAndConfigPanels()
        Dim mainWindow As _MainForm = WinSSHTerm.My.MyProject.Forms._MainForm
        mainWindow.Show()
        Windows.Forms.Application.DoEvents()
        Assert.True(mainWindow.Visible)
        ' The window ends fully opaque, with the tree and config panels docked into its own dock
        ' panel.
        Assert.Equal(1.0, mainWindow.Opacity)
        Assert.Same(mainWindow.DockPanel, Runtime.Windows.treePanel.DockPanel)
        Assert.Same(mainWindow.DockPanel, Runtime.Windows.configPanel.DockPanel)
        Assert.NotNull(Runtime.Windows.treeForm.tvConnections)
    End Sub

    <Fact>
    Public Sub KeyFileIsCreatedOnceAndKeepsItsKey()
        Dim keyFile As String = Path.Combine(Info.Connections.DefaultConnectionsPath, Info.Settings.KeyFileName)
        Directory.CreateDirectory(Info.Connections.DefaultConnectionsPath)
        File.Delete(keyFile)
        AesCrypt.Init()
        Runtime.LoadKeyFile()
        Assert.True(File.Exists(keyFile))
        Dim cipher As String = AesCrypt.EncryptCached("kept")

        ' A new key in memory is replaced by the one in the file when the file is loaded again, so
        ' the earlier cipher still decrypts.
        AesCrypt.PasswordKey = AesCrypt.GenerateKey()
        AesCrypt.Init()
        Runtime.LoadKeyFile()
        Assert.Equal("kept", AesCrypt.DecryptCached(cipher))
    End Sub

End Class

Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports WinSSHTerm.Core
Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' The main window's jobs: start-up, closing, the View menu, the session settings and
''' the Win32 paths under Mono, through the window's own Load, FormClosing and menu items.
''' </summary>
Public Class MainWindowTests

    Private Shared ReadOnly Property Settings As WinSSHTerm.My.MySettings
        Get
            Return WinSSHTerm.My.MySettings.Default
        End Get
    End Property

    Private Shared ReadOnly Property ConnectionsFile As String
        Get
            Return Path.Combine(Info.Connections.DefaultConnectionsPath, Info.Connections.DefaultConnectionsFileName & Info.Connections.DefaultConnectionsFileExt)
        End Get
    End Property

    ''' <summary>
    ''' A new default instance of the main window, shown (Load and Shown run). Nothing on its start
    ''' may ask the user: no exit prompt, no confirmation.
    ''' </summary>
    Private Shared Function StartMainWindow() As _MainForm
        WinSSHTerm.My.MyProject.Forms._MainForm = Nothing
        ' The connections file is written under the test runner's title; the next start must not read it.
        File.Delete(ConnectionsFile)
        ' What the program's start (MyApplication_Startup) readies before the window: the key.
        Directory.CreateDirectory(Info.Connections.DefaultConnectionsPath)
        WinSSHTerm.Tools.AesCrypt.Init()
        Runtime.LoadKeyFile()
        ' These four settings turn off the exit check, the close confirmation, the shared
        ' connections file and multi-input on start, so Show and a later Close open no dialog that
        ' would block the test thread.
        Settings.CheckForConfigChangesOnExit = False
        Settings.ConfirmCloseConnection = False
        Settings.ConnectionsSharedFileEnabled = False
        Settings.GeneralActivateMultiInputOnStartup = False
        Dim mainWindow As _MainForm = WinSSHTerm.My.MyProject.Forms._MainForm
        ' Show raises Load and Shown; DoEvents then pumps the queued window messages so layout and
        ' docking are finished before the caller asserts anything.
        mainWindow.Show()
        Application.DoEvents()
        Return mainWindow
    End Function

    <Fact>
    Public Sub GeometryAndLayoutSavedOnClosingAreRestoredOnTheNextStart()
        ' A normal, non-fullscreen start makes the saved bounds exactly the rectangle set below;
        ' with the layout file deleted the first start uses the default layout, where the config
        ' panel is visible.
        Settings.WindowFullscreen = False
        Settings.WindowAppearance = FormWindowState.Normal
        Dim layoutFile As String = Path.Combine(Info.Settings.SettingsPath, Info.Settings.LayoutFileName)
        File.Delete(layoutFile)
        Dim first As _MainForm = StartMainWindow()
        Assert.False(Runtime.Windows.configPanel.IsHidden)
        first.Bounds = New Rectangle(40, 30, 820, 560)
        ' mnuMenu2Item2 toggles the config panel, so this first click hides it and the second
        ' start must bring it back hidden.
        first.mnuMenu2Item2.PerformClick()
        Assert.True(Runtime.Windows.configPanel.IsHidden, "config panel hidden")
        ' Close runs FormClosing, which writes the layout file and the window geometry into the
        ' shared settings that the second start reads.
        first.Close()
        Assert.True(first.IsDisposed, "window closed")
        Assert.True(File.Exists(layoutFile))
        Assert.Equal(New Point(40, 30), Settings.WindowLocation)

        Dim second As _MainForm = StartMainWindow()
        Assert.Equal(New Rectangle(40, 30, 820, 560), second.Bounds)
        Assert.True(Runtime.Windows.configPanel.IsHidden)
        Assert.False(Runtime.Windows.treePanel.IsHidden)
        ' The menu check follows the restored panel state, so it is off while the panel is hidden.
        Assert.False(second.mnuMenu2Item2.Checked)
        Assert.Equal(1.0, second.Opacity)

        ' A second click on the same item reverses the toggle: the panel shows again and the check
        ' comes back.
        second.mnuMenu2Item2.PerformClick()
        Assert.False(Runtime.Windows.configPanel.IsHidden)
        Assert.True(second.mnuMenu2Item2.Checked)
    End Sub

    <Fact>
    Public Sub ClosingSavesTheConnectionsAndRemovesTheSessionCopyOfThisProcess()
        Dim mainWindow As _MainForm = StartMainWindow()
        ' After start the session path names a per-process copy, not the static session, and that
        ' copy already exists in the registry.
        Dim sessionCopy As String = Info.General.PuttySessionPath
        Assert.NotEqual(Info.General.staticPuttySessionPath, sessionCopy)
        Assert.NotNull(Registry.CurrentUser.OpenSubKey(sessionCopy))

        mainWindow.Close()

        Assert.True(mainWindow.IsDisposed)
        Assert.True(File.Exists(ConnectionsFile))
        ' Closing deletes this process's registry copy; the connections file written on close is
        ' removed afterwards so later starts do not read it.
        Assert.Null(Registry.CurrentUser.OpenSubKey(sessionCopy))
        File.Delete(ConnectionsFile)
    End Sub

    <Fact>
    Public Sub StartUpgradesAnOldSessionThroughEveryRevision()
        ' A GUID suffix keeps the test key from colliding with any existing session under the
        ' sessions base path.
        Dim sessionPath As String = Info.General.PuttyRegistrySessionsBasePath & "MainWindowTests-" & Guid.NewGuid().ToString("N")
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(sessionPath)
            ' Revision is stored as the string "3", so start must run each upgrade step after 3 up
            ' to 8; the steps write integer values, as the asserts below check.
            key.SetValue("Revision", "3")
        End Using
        ' Pointing the program at this key before start makes the upgrade read it instead of the
        ' static session.
        Info.General.PuttySessionPath = sessionPath
        Try
            StartMainWindow()
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(sessionPath)
                Assert.Equal("8", key.GetValue("Revision"))
                Assert.Equal(0, key.GetValue("ClearKeyGroup"))
                Assert.Equal(1, key.GetValue("ScrollToDown"))
                Assert.Equal(0, key.GetValue("ScrollOnDisp"))
                ' Steps before revision 3 did not run again.
                Assert.Null(key.GetValue("KeepAlive"))
            End Using
            ' The settings applied on every start went to this process's copy.
            Assert.StartsWith(Info.General.WinsshtermSessionPath, Info.General.PuttySessionPath)
            Using copy As RegistryKey = Registry.CurrentUser.OpenSubKey(Info.General.PuttySessionPath)
                Assert.Equal("8", copy.GetValue("Revision"))
                Assert.NotNull(copy.GetValue("Colour0"))
            End Using
        Finally
            ' Both the test key and, if start switched to a copy, that copy are removed; the False
            ' argument keeps DeleteSubKeyTree from throwing when a key is already gone.
            Registry.CurrentUser.DeleteSubKeyTree(sessionPath, False)
            If Info.General.PuttySessionPath <> sessionPath Then Registry.CurrentUser.DeleteSubKeyTree(Info.General.PuttySessionPath, False)
            ' Restoring the static path keeps later starts from using a session path that no
            ' longer exists.
            Info.General.PuttySessionPath = Info.General.staticPuttySessionPath
        End Try
    End Sub

    <Fact>
    Public Sub ViewMenuTogglesFullscreenQuickIconsAndTheConfigWindowSide()
        Dim mainWindow As _MainForm = StartMainWindow()
        ' Bounds are recorded before entering fullscreen so leaving it can be checked against
        ' them.
        Dim bounds As Rectangle = mainWindow.Bounds

        mainWindow.mnuMenu2Item6.PerformClick()
        Assert.True(mainWindow.Fullscreen.Value)
        Assert.True(mainWindow.mnuMenu2Item6.Checked)
        Assert.Equal(FormBorderStyle.None, mainWindow.FormBorderStyle)
        mainWindow.mnuMenu2Item6.PerformClick()
        Assert.False(mainWindow.Fullscreen.Value)
        Assert.Equal(FormBorderStyle.Sizable, mainWindow.FormBorderStyle)
        Assert.Equal(bounds, mainWindow.Bounds)

        ' The current value is read rather than assumed because the settings object is shared; one
        ' click flips the setting, the quick-search visibility and the menu check together.
        Dim shown As Boolean = Settings.ViewShowSearchInMenuBar
        mainWindow.mnuMenu2Item4.PerformClick()
        Assert.Equal(Not shown, Settings.ViewShowSearchInMenuBar)
        Assert.Equal(Not shown, mainWindow.mnuQuick2.Visible)
        Assert.Equal(Not shown, mainWindow.mnuMenu2Item4.Checked)
        mainWindow.mnuMenu2Item4.PerformClick()
        Assert.Equal(shown, mainWindow.mnuQuick2.Visible)

        ' Starting from the left side, the first click moves the tree panel to the right and the
        ' second moves it back.
        Settings.GeneralConnectionConfigWindowOnRightSide = False
        mainWindow.mnuMenu2Item7.PerformClick()
        Assert.True(Settings.GeneralConnectionConfigWindowOnRightSide)
        Assert.Equal(DockState.DockRight, Runtime.Windows.treePanel.DockState)
        mainWindow.mnuMenu2Item7.PerformClick()
        Assert.Equal(DockState.DockLeft, Runtime.Windows.treePanel.DockState)
    End Sub

    <Fact>
    Public Sub MultiInputBarStaysAtTheRightOfTheMenuRowAfterAResize()
        Dim mainWindow As _MainForm = StartMainWindow()
        ' Multi-input shows MyToolStrip1; its gap to the container's right edge is measured, and a
        ' 200-pixel widening must keep that gap, so the bar follows the right edge.
        mainWindow.mnuMenu4Item1.PerformClick()
        Dim rightGap As Integer = mainWindow.ToolStripContainer1.Width - mainWindow.MyToolStrip1.Left
        mainWindow.Width += 200
        Application.DoEvents()
        Assert.Equal(rightGap, mainWindow.ToolStripContainer1.Width - mainWindow.MyToolStrip1.Left)
        ' After -300 the window is 100 pixels narrower than at start; the bar must still sit right
        ' of the menu strip, and the message shows both positions if not.
        mainWindow.Width -= 300
        Application.DoEvents()
        Assert.True(mainWindow.MyToolStrip1.Left > mainWindow.MenuStrip1.Right, mainWindow.MyToolStrip1.Left & " <= " & mainWindow.MenuStrip1.Right)
    End Sub

    <Fact>
    Public Sub StartInFullscreenLeavesItForTheSavedWindowBounds()
        ' With saved normal bounds (60, 50, 700 x 500) and fullscreen on, start covers the whole
        ' screen, and leaving fullscreen must use the saved rectangle, not the screen bounds.
        Settings.WindowAppearance = FormWindowState.Normal
        Settings.WindowLocation = New Point(60, 50)
        Settings.WindowSize = New Size(700, 500)
        Settings.WindowFullscreen = True
        Try
            Dim mainWindow As _MainForm = StartMainWindow()
            Assert.True(mainWindow.Fullscreen.Value)
            Assert.True(mainWindow.mnuMenu2Item6.Checked)
            Assert.Equal(Screen.FromControl(mainWindow).Bounds, mainWindow.Bounds)

            mainWindow.mnuMenu2Item6.PerformClick()
            Assert.False(mainWindow.Fullscreen.Value)
            Assert.Equal(FormBorderStyle.Sizable, mainWindow.FormBorderStyle)
            Assert.Equal(New Rectangle(60, 50, 700, 500), mainWindow.Bounds)
        Finally
            ' Resetting here keeps every later start out of fullscreen even if an assert above
            ' failed.
            Settings.WindowFullscreen = False
        End Try
    End Sub

    <Fact>
    Public Sub Win32MessagePathsMeetTheirErrorsInsideTheWindow()
        Dim mainWindow As _MainForm = StartMainWindow()
        ' WndProc is protected, so it is fetched with the instance and non-public flags and
        ' invoked directly.
        Dim wndProc As MethodInfo = GetType(_MainForm).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' The window handles the messages as the master instance would; the flag must still be set
        ' afterwards.
        Runtime.IsMasterInstance = True
        ' WM_NULL is no other instance's message; WM_INPUT reaches the raw-input calls.
        For Each msg As Integer In {0, 255, 161}
            Dim args As Object() = {Message.Create(mainWindow.Handle, msg, IntPtr.Zero, IntPtr.Zero)}
            ' MethodInfo.Invoke wraps any exception in TargetInvocationException, so reaching the
            ' asserts means each message path handled its own errors within WndProc.
            wndProc.Invoke(mainWindow, args)
        Next
        Assert.True(Runtime.IsMasterInstance)
        Assert.Equal(1.0, mainWindow.Opacity)
    End Sub

End Class

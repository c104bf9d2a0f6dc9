Imports System.ComponentModel
Imports WinSSHTerm.Tools

Partial Public Class _MainForm
    Inherits BaseForm

#Region " Vars "
    ''' <summary>
    ''' The WinEvent hook (PuTTY pop-up windows, WinEventCallBack) and its delegate, kept in a field
    ''' for as long as native code may call it.
    ''' </summary>
    Private winEventHookHandle As IntPtr = IntPtr.Zero
    Private winEventProc As Core.Native.WinEventDelegate = New Core.Native.WinEventDelegate(AddressOf WinEventCallBack)
#End Region

#Region " Start and closing "

    ''' <summary>
    ''' Start: the terminal session's default settings and their upgrade, the window's bounds,
    ''' full screen and the dock layout (Config.Settings.Load), the debouncer, the Win32 hooks, the
    ''' multi-input bar, the quick icons and the connections menu; then the window is made visible
    ''' (it starts at Opacity 0 so the layout is not seen while it is built). Each step runs on its
    ''' own, so one failing step does not keep the others or the window from showing.
    ''' </summary>
    Private Sub _MainForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        cachedWindowHandle = Handle
        runStartStep(AddressOf updateTitleBarMessage)
        runStartStep(AddressOf setDefaultSettingsAndApplyApplicationSettings)
        runStartStep(Sub() Call New Config.Settings.Load(Me).Main())
        runStartStep(AddressOf setPanelChecks)

        ' One debouncer under both names (see _MainForm.vb and _MainForm.WindowMessages.vb).
        puttyResizeDebounceTimerManager = New DebouncedActionManager(Of Core.ConnectionInterfaceControl)(DebounceDelayMs, AddressOf puttyResizeDebounced)
        connectionDebouncer = puttyResizeDebounceTimerManager

        installHooks()

        runStartStep(Sub()
                         If My.Settings.GeneralActivateMultiInputOnStartup AndAlso Not multiInputIsActive Then
                             toggleMultiInput()
                         Else
                             setMultiInputLocation()
                             multiInputRefreshForm()
                         End If
                     End Sub)

        mnuMenu2Item3.Checked = My.Settings.ViewShowQuickConnectInMenuBar
        mnuMenu2Item4.Checked = My.Settings.ViewShowSearchInMenuBar
        mnuMenu2Item5.Checked = My.Settings.ViewShowHistoryInMenuBar
        mnuQuick1.Visible = My.Settings.ViewShowQuickConnectInMenuBar
        mnuQuick2.Visible = My.Settings.ViewShowSearchInMenuBar
        mnuQuick3.Visible = My.Settings.ViewShowHistoryInMenuBar
        ' The connections menu is filled whenever the connections are loaded or saved and the groups
        ' saved (Core.Runtime), and rebuilt from its first entry.
        XShellPopupMenuItem.Visible = My.Settings.ConnectionsShowInMenuBar

        Opacity = 1
    End Sub

    Private Sub runStartStep(stepToRun As Action)
        Try
            stepToRun()
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strTheError & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' The View menu's checks follow whether the tree and config panels show.
    ''' </summary>
    Private Sub setPanelChecks()
        mnuMenu2Item1.Checked = Not Core.Runtime.Windows.treePanel.IsHidden
        mnuMenu2Item2.Checked = Not Core.Runtime.Windows.configPanel.IsHidden
    End Sub

    ''' <summary>
    ''' Once the window shows, the X server and the key agent start where the settings ask
    ''' (PageantAutomaticStartMode 0 starts it, 1 starts it and stops it on closing, 2 does not).
    ''' </summary>
    Private Sub _MainForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If My.Settings.XServerAutomaticStart Then startXServer(False)
        If My.Settings.PageantAutomaticStartMode = 0 Or My.Settings.PageantAutomaticStartMode = 1 Then startPageant(False)
        If My.Settings.WslStarterAutostart Then Core.Runtime.Windows.Show(WindowType.WslStarter, False, Nothing, Nothing, False, False, 0, False, -1, My.MlangStr.WslstarterFormKeyword)
    End Sub

    ''' <summary>
    ''' Closing: the confirmation when connections are open (ConfirmCloseConnection), the
    ''' connections saved with the exit prompt (Cancel there keeps the window open), the window
    ''' state and dock layout saved, the key agent stopped where the settings ask, the hooks ended
    ''' and this process's copy of the terminal session removed from the registry.
    ''' </summary>
    Private Sub _MainForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If My.Settings.ConfirmCloseConnection AndAlso Not confirmCloseConnections(New List(Of Core.ConnectionInterfaceControl)(Core.Runtime.IntFaceConList)) Then
                e.Cancel = True
                Return
            End If
            If Not Core.Runtime.SaveConnections(True) Then
                e.Cancel = True
                Return
            End If
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strTheError & ex.Message, True)
        End Try

        Config.Settings.Save.Main()
        If My.Settings.PageantAutomaticStartMode = 1 Then stopPageant()
        uninstallHooks()
        removeSessionCopy()
    End Sub

    ''' <summary>
    ''' The raw input of keyboard and mouse (also while a terminal window has the focus), the
    ''' low-level keyboard hook, the WinEvent hook for the terminal's pop-up windows and the message
    ''' other instances send. Outside Windows each call throws (EntryPointNotFoundException or
    ''' DllNotFoundException): the form then runs without them, and the instance message keeps an
    ''' id no window message has.
    ''' </summary>
    Private Sub installHooks()
        Try
            setForegroundMessageId = Core.Native.RegisterWindowMessage(AppInfo.MutexName())
        Catch ex As Exception
            setForegroundMessageId = -1
        End Try
        Try
            Dim devices() As Core.Native.RAWINPUTDEVICE = {
                New Core.Native.RAWINPUTDEVICE With {.usUsagePage = 1, .usUsage = 6, .dwFlags = &H100, .hwndTarget = Handle},
                New Core.Native.RAWINPUTDEVICE With {.usUsagePage = 1, .usUsage = 2, .dwFlags = &H100, .hwndTarget = Handle}}
            Core.Native.RegisterRawInputDevices(devices, devices.Length, System.Runtime.InteropServices.Marshal.SizeOf(GetType(Core.Native.RAWINPUTDEVICE)))
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, ex.Message, True)
        End Try
        Try
            keyboardHookHandle = Core.Native.SetWindowsHookEx(WH_KEYBOARD_LL, keyboardHookProc, System.Runtime.InteropServices.Marshal.GetHINSTANCE(GetType(_MainForm).Module), 0)
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, ex.Message, True)
        End Try
        Try
            winEventHookHandle = Core.Native.SetWinEventHook(&H8000UI, &H8000UI, IntPtr.Zero, winEventProc, 0, 0, 0)
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, ex.Message, True)
        End Try
    End Sub

    Private Sub uninstallHooks()
        Try
            If keyboardHookHandle <> IntPtr.Zero Then Core.Native.UnhookWindowsHookEx(keyboardHookHandle)
            If winEventHookHandle <> IntPtr.Zero Then Core.Native.UnhookWinEvent(winEventHookHandle)
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, ex.Message, True)
        Finally
            keyboardHookHandle = IntPtr.Zero
            winEventHookHandle = IntPtr.Zero
        End Try
    End Sub

    ''' <summary>
    ''' setDefaultSettingsAndApplyApplicationSettings works on a copy of the session made for this
    ''' process (Config.Session.PuTTY.switchToKeyForUseInCurrentInstance); the copy goes with the
    ''' process. The shared session is never removed here.
    ''' </summary>
    Private Sub removeSessionCopy()
        Try
            If Core.Info.General.PuttySessionPath <> Core.Info.General.staticPuttySessionPath Then
                Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(Core.Info.General.PuttySessionPath, False)
            End If
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' The debouncer's action: the terminal windows are fitted to their tabs again, on the UI thread.
    ''' </summary>
    Private Sub puttyResizeDebounced(ifc As Core.ConnectionInterfaceControl)
        BeginInvoke(Sub()
                        Try
                            ResizeConnectionWindows()
                        Catch ex As Exception
                            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strTheError & ex.Message, True)
                        End Try
                    End Sub)
    End Sub

#End Region

#Region " Menu bar "

    ''' <summary>
    ''' Shows a window of the program modal to the main window; ChildWindowIsVisible counts it while
    ''' it shows.
    ''' </summary>
    Private Sub showChildWindow(window As Form)
        Core.Runtime.ChildWindowIsVisible += 1
        Try
            window.ShowDialog(Me)
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strTheError & ex.Message, False)
        Finally
            Core.Runtime.ChildWindowIsVisible -= 1
            window.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs a menu job; an error is shown to the user instead of ending the program.
    ''' </summary>
    Private Sub runMenuJob(job As Action)
        Try
            job()
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strTheError & ex.Message, False)
        End Try
    End Sub

    ' File
    Private Sub mnuFileItem1_Click(sender As Object, e As EventArgs) Handles mnuFileItem1.Click
        runMenuJob(Sub() Core.Runtime.SaveConnections(False))
    End Sub

    Private Sub mnuFileItem2_Click(sender As Object, e As EventArgs) Handles mnuFileItem2.Click
        runMenuJob(AddressOf Core.Runtime.ReloadSharedConnections)
    End Sub

    Private Sub mnuFileItem3Sub1_Click(sender As Object, e As EventArgs) Handles mnuFileItem3Sub1.Click
        runMenuJob(AddressOf Core.Runtime.BackupSave)
    End Sub

    Private Sub mnuFileItem3Sub2_Click(sender As Object, e As EventArgs) Handles mnuFileItem3Sub2.Click
        runMenuJob(AddressOf Core.Runtime.BackupRestore)
    End Sub

    Private Sub mnuFileItem4Sub1_Click(sender As Object, e As EventArgs) Handles mnuFileItem4Sub1.Click
        runMenuJob(Sub() showChildWindow(New GroupConnectorForm()))
    End Sub

    Private Sub mnuFileItem5_Click(sender As Object, e As EventArgs) Handles mnuFileItem5.Click
        runMenuJob(AddressOf Core.Runtime.ExportSharedConnections)
    End Sub

    Private Sub mnuFileItem6_Click(sender As Object, e As EventArgs) Handles mnuFileItem6.Click
        runMenuJob(AddressOf Core.Runtime.SetMasterPassword)
    End Sub

    Private Sub mnuFileItem7_Click(sender As Object, e As EventArgs) Handles mnuFileItem7.Click
        runMenuJob(Sub() showChildWindow(New PreferencesForm()))
    End Sub

    Private Sub mnuFileExit_Click(sender As Object, e As EventArgs) Handles mnuFileExit.Click
        Close()
    End Sub

    ' View: the tree and config panels (as AltGr+T does for both), the quick icons, full screen,
    ' the config window's side and the default layout
    Private Sub mnuMenu2Item1_Click(sender As Object, e As EventArgs) Handles mnuMenu2Item1.Click
        runMenuJob(Sub() mnuMenu2Item1.Checked = togglePanel(Core.Runtime.Windows.treePanel))
    End Sub

    Private Sub mnuMenu2Item2_Click(sender As Object, e As EventArgs) Handles mnuMenu2Item2.Click
        runMenuJob(Sub() mnuMenu2Item2.Checked = togglePanel(Core.Runtime.Windows.configPanel))
    End Sub

    ''' <summary>
    ''' Shows a hidden panel, hides a shown one; returns whether it shows now.
    ''' </summary>
    Private Function togglePanel(panel As WeifenLuo.WinFormsUI.Docking.DockContent) As Boolean
        If panel.IsHidden Then
            panel.Show(DockPanel)
            panel.Activate()
        Else
            panel.Hide()
        End If
        Return Not panel.IsHidden
    End Function

    Private Sub mnuMenu2Item3_Click(sender As Object, e As EventArgs) Handles mnuMenu2Item3.Click
        My.Settings.ViewShowQuickConnectInMenuBar = Not My.Settings.ViewShowQuickConnectInMenuBar
        mnuMenu2Item3.Checked = My.Settings.ViewShowQuickConnectInMenuBar
        mnuQuick1.Visible = My.Settings.ViewShowQuickConnectInMenuBar
    End Sub

    Private Sub mnuMenu2Item4_Click(sender As Object, e As EventArgs) Handles mnuMenu2Item4.Click
        My.Settings.ViewShowSearchInMenuBar = Not My.Settings.ViewShowSearchInMenuBar
        mnuMenu2Item4.Checked = My.Settings.ViewShowSearchInMenuBar
        mnuQuick2.Visible = My.Settings.ViewShowSearchInMenuBar
    End Sub

    Private Sub mnuMenu2Item5_Click(sender As Object, e As EventArgs) Handles mnuMenu2Item5.Click
        My.Settings.ViewShowHistoryInMenuBar = Not My.Settings.ViewShowHistoryInMenuBar
        mnuMenu2Item5.Checked = My.Settings.ViewShowHistoryInMenuBar
        mnuQuick3.Visible = My.Settings.ViewShowHistoryInMenuBar
    End Sub

    Private Sub mnuMenu2Item6_Click(sender As Object, e As EventArgs) Handles mnuMenu2Item6.Click
        runMenuJob(Sub() Fullscreen.ToggleFullscreen())
        mnuMenu2Item6.Checked = Fullscreen.Value
    End Sub

    Private Sub mnuMenu2Item7_Click(sender As Object, e As EventArgs) Handles mnuMenu2Item7.Click
        My.Settings.GeneralConnectionConfigWindowOnRightSide = Not My.Settings.GeneralConnectionConfigWindowOnRightSide
        mnuMenu2Item8_Click(sender, e)
    End Sub

    Private Sub mnuMenu2Item8_Click(sender As Object, e As EventArgs) Handles mnuMenu2Item8.Click
        runMenuJob(AddressOf Core.Runtime.Startup.SetDefaultLayout)
        runMenuJob(AddressOf setPanelChecks)
    End Sub

    ' Navigate (search and quick connect: _MainForm.MultiInput.vb) and the history quick icon
    Private Sub mnuMenu3Item2_Click(sender As Object, e As EventArgs) Handles mnuMenu3Item2.Click, mnuQuick3.Click
        runMenuJob(Sub() openConnectionHistory(-1))
    End Sub

    ' Tools (cluster mode, reconnect and close: _MainForm.ConnectionActions.vb; the key generator: _MainForm.TabsAndHelpers.vb)
    Private Sub mnuMenu4Item1_Click(sender As Object, e As EventArgs) Handles mnuMenu4Item1.Click
        runMenuJob(AddressOf toggleMultiInput)
    End Sub

    Private Sub mnuMenu4Item4_Click(sender As Object, e As EventArgs) Handles mnuMenu4Item4.Click
        runMenuJob(Sub() showChildWindow(New ConvertKeyForm()))
    End Sub

    Private Sub mnuMenu4Item6_Click(sender As Object, e As EventArgs) Handles mnuMenu4Item6.Click
        runMenuJob(Sub() showChildWindow(New WslStarterForm()))
    End Sub

    Private Sub mnuMenu4Item7_Click(sender As Object, e As EventArgs) Handles mnuMenu4Item7.Click
        runMenuJob(Sub() showChildWindow(New TemplateVariablesForm()))
    End Sub

    ' Info: the web links (the update check: _MainForm.MultiInput.vb)
    Private Sub mnuMenu5Item1_Click(sender As Object, e As EventArgs) Handles mnuMenu5Item1.Click
        Misc.showDownloadLink(Core.Info.General.URLHome)
    End Sub

    Private Sub mnuMenu5Item2_Click(sender As Object, e As EventArgs) Handles mnuMenu5Item2.Click
        Misc.showDownloadLink(Core.Info.General.URLFaq)
    End Sub

    Private Sub mnuMenu5Item3_Click(sender As Object, e As EventArgs) Handles mnuMenu5Item3.Click
        Misc.showDownloadLink(Core.Info.General.URLSupport)
    End Sub

    Private Sub mnuMenu5Item4_Click(sender As Object, e As EventArgs) Handles mnuMenu5Item4.Click
        Misc.showDownloadLink(Core.Info.General.URLPuttyWstProject)
    End Sub

    Private Sub mnuMenu5Item5_Click(sender As Object, e As EventArgs) Handles mnuMenu5Item5.Click
        Misc.showDownloadLink(Core.Info.General.URLWslStarterProject)
    End Sub

    Private Sub mnuMenu5Item6_Click(sender As Object, e As EventArgs) Handles mnuMenu5Item6.Click
        Misc.showDownloadLink(Core.Info.General.URLDonate)
    End Sub

#End Region

#Region " Members the other parts call "

    ''' <summary>
    ''' Runs on a thread-pool thread after the delay (ActivateConnection_WithDoubleClickDelay), so
    ''' the work goes to the UI thread. The terminal is not refocused when the menu strip was
    ''' clicked or the application lost activation meanwhile, unless force is set.
    ''' </summary>
    Private Sub ActivateConnectionAfterDelay(force As Boolean, bringMainAppToForegroundAtFirst As Boolean)
        BeginInvoke(Sub()
                        Try
                            If Not force AndAlso (_isMenuStripClicked Or Not _isApplicationActive) Then Exit Sub
                            If bringMainAppToForegroundAtFirst Then
                                Misc.ForceSetForegroundWindow(Handle)
                            End If
                            ActivateConnection()
                        Catch ex As Exception
                            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strTheError & ex.Message, True)
                        End Try
                    End Sub)
    End Sub

    ''' <summary>
    ''' A group entry of the connections menu (updateXShellPopupMenuItem): its Name holds the
    ''' group's index in ConGroupsList.
    ''' </summary>
    Private Sub groupClick(sender As Object, e As EventArgs)
        openConnectionGroup(CInt(CType(sender, ToolStripItem).Name))
    End Sub

    ''' <summary>
    ''' How the search window and the move-to-window window were asked for; the values are the
    ''' choices of the ShortcutOpenSearch and ShortcutMoveToWindow settings (0 switches them off).
    ''' </summary>
    Public Class Enums
        Public Enum _SearchFormActivation
            OpenSearchFormCtrlShiftUp = 1
            OpenSearchFormAltGrF = 2
        End Enum

        Public Enum _MoveToWindowActivation
            OpenMoveToWindowCtrlShiftDown = 1
            OpenMoveToWindowAltGrH = 2
        End Enum
    End Class

    ''' <summary>
    ''' The title: the program's name; a copy that is not the first running one (IsMasterInstance
    ''' False, see MyApplication and WndProc) adds its process id, the id its session copy is named by.
    ''' </summary>
    Private Sub updateTitleBarMessage()
        Text = My.Application.Info.Title & If(Core.Runtime.IsMasterInstance, String.Empty, " (" & Process.GetCurrentProcess().Id.ToString() & ")")
    End Sub

    ''' <summary>
    ''' Ctrl+mouse wheel over a terminal: the terminal client changes its font size itself, which
    ''' changes its window's size. The task starts ctrlMouseWheelFontSizeChangeKeyCheckTimer on the
    ''' UI thread, which fits the window to its tab again once Ctrl is released.
    ''' </summary>
    Private Function CreateCtrlMouseWheelTask() As Task
        Return New Task(Sub() BeginInvoke(Sub() ctrlMouseWheelFontSizeChangeKeyCheckTimer.Start()))
    End Function

    Private Sub ctrlMouseWheelFontSizeChangeKeyCheckTimer_Tick(sender As Object, e As EventArgs) Handles ctrlMouseWheelFontSizeChangeKeyCheckTimer.Tick
        Try
            ' The high bit of GetAsyncKeyState is set while the key is down; 17 is Ctrl.
            If (Core.Native.GetAsyncKeyState(17) And 32768) <> 0 Then Exit Sub
            ctrlMouseWheelFontSizeChangeKeyCheckTimer.Stop()
            If Core.Runtime.FocusedIntFaceCon IsNot Nothing Then puttyResizeDebounceTimerManager.Touch(Core.Runtime.FocusedIntFaceCon)
        Catch ex As Exception
            ctrlMouseWheelFontSizeChangeKeyCheckTimer.Stop()
            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strTheError & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Updates the menu bar after a search or history switch: the multi-input bar and the Tools
    ''' menu's reconnect items follow the open connections.
    ''' </summary>
    Private Sub SetDynamicMenuStrip()
        multiInputRefreshForm()
        multiInputMenu_DropDownOpening(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Before the scripts window opens: the selected tab of the focused connection's window becomes
    ''' the focused connection, as on a tab switch (selectTab), and the menus follow it. The caller
    ''' has attached to that session's thread; it is detached here.
    ''' </summary>
    Private Sub refreshFocusedConnectionState()
        Dim ifc = TryCast(Core.Runtime.FocusedIntFaceCon.Protocol.ConnectionWindow.TabController.SelectedTab.Tag, Core.ConnectionInterfaceControl)
        ifc.Protocol.DetachThread()
        deactivateConnection()
        Core.Runtime.setFocusedIntFaceCon(ifc)
        Core.Runtime.FocusedIntFaceCon.LastAccessTime = Now
        SetDynamicMenuStrip()
    End Sub

    ''' <summary>
    ''' The update check of the Info menu: downloads the version notice (first line the latest
    ''' version, second line the Base64 signature of that version followed by the program's title),
    ''' checks the signature with the update verification key (My.Settings.VerifyKey) and tells
    ''' whether a newer version exists. sel -1 (asked from the menu) shows every result; otherwise
    ''' only a newer version is shown.
    ''' </summary>
    Private Sub checkForUpdates(ByVal sel As Integer)
        Try
            Dim rsa As System.Security.Cryptography.RSACryptoServiceProvider = decodeX509PublicKey(My.Settings.VerifyKey)
            If rsa Is Nothing Then
                If sel = -1 Then MsgBox("The update verification key is missing or not valid.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                Exit Sub
            End If
            Dim lines As String()
            Using wc As New Core.MyWebClient()
                lines = wc.DownloadString(My.Resources.URLUpdateCheck).Split(New Char() {ChrW(13), ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)
            End Using
            If lines.Length < 2 OrElse Not verifySignature(lines(0).Trim(), lines(1).Trim(), My.Application.Info.Title, rsa) Then
                MsgBox("The version notice could not be verified.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            ElseIf New Version(lines(0).Trim()) > My.Application.Info.Version Then
                MsgBox("Version " & lines(0).Trim() & " is available at " & Core.Info.General.URLHome, MsgBoxStyle.Information, My.Application.Info.Title)
            ElseIf sel = -1 Then
                MsgBox("This version (" & My.Application.Info.Version.ToString() & ") is the latest.", MsgBoxStyle.Information, My.Application.Info.Title)
            End If
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, "Error checking for updates: " & ex.Message, sel = -1)
        End Try
    End Sub

#End Region

End Class

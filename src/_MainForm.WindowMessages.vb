' Handles the main form's window messages, raw mouse and keyboard input, a low-level keyboard hook
' and a window-event hook, so that PuTTY windows embedded in connection tabs behave like part of
' the form. WndProc turns raw input into focus changes, tab switching and AltGr shortcuts, but
' only while the foreground window is an embedded PuTTY window or this form.
' LowLevelKeyboardHookCallback tracks the Alt, Ctrl and Win key state in shared fields, which
' WndProc reads during activation and sizing. WinEventCallBack catches PuTTY popups as they are
' created and hands them to handlePuttyPopupWindow, which closes them and marks the tab as
' disconnected. Focus is mostly restored through ActivateConnection or its delayed variant.
Imports System.Runtime.InteropServices
Imports System.Text
Imports WeifenLuo.WinFormsUI.Docking
Imports WinSSHTerm.Core
Imports WinSSHTerm.Core.Protocol
Imports WinSSHTerm.Tools

Partial Public Class _MainForm
    Inherits BaseForm

    ''' <summary>
    ''' Custom message id matched as a case in WndProc; an LParam of zero clears the master-instance
    ''' flag on Core.Runtime.
    ''' </summary>
    Private setForegroundMessageId As Integer
    ''' <summary>
    ''' Touched in handlePuttyPopupWindow for each control that is no longer connected, so resize
    ''' work for those controls is debounced.
    ''' </summary>
    Private puttyResizeDebounceTimerManager As DebouncedActionManager(Of ConnectionInterfaceControl)
    ''' <summary>
    ''' The left Alt, Ctrl and right Alt flags are kept by LowLevelKeyboardHookCallback from
    ''' key-down and key-up events and cleared by ResetModifierKeyStates after focus moves to a
    ''' PuTTY window.
    ''' </summary>
    Private isLeftAltPressed As Boolean
    Private isControlPressed As Boolean
    Private isRightAltPressed As Boolean
    ''' <summary>
    ''' Set by the keyboard hook while virtual key 91 or 92 is down; WM_ACTIVATEAPP and WM_SIZE read
    ''' it to choose how to refocus.
    ''' </summary>
    Private _isWinKeyPressed As Boolean
    Private _isPuttySizeInProgress As Boolean
    ''' <summary>
    ''' _resizePending is cleared at ResizeEnd, but _resizeRequested is only read there and keeps
    ''' its value.
    ''' </summary>
    Private _resizePending As Boolean
    Private _resizeRequested As Boolean
    ''' <summary>
    ''' Set when a Ctrl-based tab switch succeeds and cleared on the key-up of VKey 17, so
    ''' LastAccessTime is stamped once on the tab the user settles on, not on every tab passed.
    ''' </summary>
    Private tabSwitchInProgress As Boolean
    Private _isApplicationActive As Boolean
    Private _isMenuStripClicked As Boolean
    ''' <summary>
    ''' Re-entrancy guard for putty_MouseClickButton while it moves the foreground between windows.
    ''' </summary>
    Private _focusChangeInProgress As Boolean

    ''' <summary>
    ''' Runs once the user finishes dragging the form's frame; connection windows are resized only
    ''' if a resize was pending or requested while the drag went on.
    ''' </summary>
    Private Sub _MainForm_ResizeEnd(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ResizeEnd
        _isPuttySizeInProgress = False
        If _resizePending Or _resizeRequested Then
            ResizeConnectionWindows()
        End If
        _resizePending = False
    End Sub

    ''' <summary>
    ''' The multi-input bar is placed at the right once the tool-strip panel has laid out the new
    ''' size (under Mono the panel's layout does not keep the bar's anchor).
    ''' </summary>
    Private Sub _MainForm_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' BeginInvoke needs a window handle, so the call is skipped before the handle exists.
        If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf setMultiInputLocation))
    End Sub

    ''' <summary>
    ''' Every case that leaves through Exit Try, or throws, still reaches MyBase.WndProc at the end.
    ''' Only WM_NCACTIVATE skips default processing, because it returns with Exit Sub.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        Try
            Select Case m.Msg

                ' A press on the non-client area clears the menu-strip flag and refocuses the
                ' connection after the double-click time, so the click has finished first.
                Case 161 ' WM_NCLBUTTONDOWN
                    _isMenuStripClicked = False
                    ActivateConnection_WithDoubleClickDelay()
                Case 514 ' WM_LBUTTONUP
                    ResizeConnectionWindows()
                ' A case on a field: when the field's value equals an earlier case's constant,
                ' that earlier case handles the message.
                Case setForegroundMessageId
                    If m.LParam = IntPtr.Zero Then
                        Core.Runtime.IsMasterInstance = False
                    End If

                    updateTitleBarMessage()
                ' Raw input is processed only when no child window is visible and the foreground
                ' window is an embedded PuTTY window, this form, or a search-dialog open is in
                ' progress.
                Case 255 ' WM_INPUT
                    Dim isPuttyHandle As Boolean = False
                    Dim isDetachedPuttyHandle As Boolean = False

                    ' Both handle lists are checked against the same foreground handle;
                    ' isDetachedPuttyHandle later blocks most actions without blocking the input
                    ' gate.
                    Dim windowHandleForFocusChange As IntPtr = Native.GetForegroundWindow()

                    For Each puttyWindow As IntPtr In Core.Runtime.PuttyHandleList
                        If puttyWindow = windowHandleForFocusChange Then
                            isPuttyHandle = True
                            Exit For
                        End If
                    Next

                    For Each puttyWindow As IntPtr In Core.Runtime.DetachedPuttyHandleList
                        If puttyWindow = windowHandleForFocusChange Then
                            isDetachedPuttyHandle = True
                            Exit For
                        End If
                    Next
                    If Not (Core.Runtime.ChildWindowIsVisible = 0 And (isPuttyHandle Or windowHandleForFocusChange = Handle Or openConnectionInSearchDialogIsInProgress)) Then Exit Try

                    Dim kbd As New Native.RawInput

                    Dim size As Integer = 0
                    Dim structSize = Marshal.SizeOf(GetType(Native.RAWINPUTHEADER))
                    Dim readSize = -1

                    ' The first call passes no buffer, so it only reports the required byte count
                    ' in size. The second call fills a buffer of exactly that size.
                    readSize = Native.GetRawInputData(CType(m.LParam.ToInt32, IntPtr), Native.RawInputCommand.Input, Nothing, size, structSize)
                    If readSize = -1 OrElse size < 1 Then Exit Try
                    Dim pRawBuf As IntPtr = Marshal.AllocHGlobal(size)

                    readSize = Native.GetRawInputData(CType(m.LParam.ToInt32, IntPtr), Native.RawInputCommand.Input, pRawBuf, size, structSize)

                    ' A short read means the data can't be parsed, so the buffer is freed and the
                    ' message goes to default processing.
                    If Not readSize = size Then
                        Marshal.FreeHGlobal(pRawBuf)
                        Exit Try
                    End If

                    Dim ByteArray = New Byte(readSize - 1) {}

                    Try
                        kbd = DirectCast(Marshal.PtrToStructure(pRawBuf, GetType(Native.RawInput)), Native.RawInput)
                        Marshal.Copy(pRawBuf, ByteArray, 0, ByteArray.Length)
                    Catch ex As Exception
                        kbd = Nothing
                    End Try
                    ' The unmanaged buffer is freed whether or not the struct marshalling above
                    ' succeeded.
                    If pRawBuf <> IntPtr.Zero Then Marshal.FreeHGlobal(pRawBuf)

                    If kbd.Equals(Nothing) Then Exit Try

                    ' Header type 0 is handled through the Mouse union member and type 1 through
                    ' the Keyboard member. Other types are ignored.
                    Select Case kbd.Header.dwType

                        Case 0
                            ' Only events that carry button data are handled, so plain mouse
                            ' movement never changes focus.
                            If Not kbd.Data.Mouse.Data.ulButtons = 0 Then
                                If isDetachedPuttyHandle Then Exit Try

                                If openConnectionInSearchDialogIsInProgress = True Then
                                    putty_KeyHit()
                                End If

                                ' In copy/paste mode 2, one button release fully refocuses PuTTY
                                ' and the other only records the focused connection, swapped when
                                ' the system swaps buttons. With SM_SWAPBUTTON = 0, a left-up
                                ' calls putty_MouseClickButton(False) and a right-up calls it with
                                ' True. In every other mode both releases refocus fully.
                                If My.Settings.TerminalCopyPaste = 2 Then
                                    Select Case kbd.Data.Mouse.Data.usButtonFlags

                                        Case 2 ' RI_MOUSE_LEFT_BUTTON_UP
                                            If Native.GetSystemMetrics(23) = 0 Then ' SM_SWAPBUTTON
                                                putty_MouseClickButton(False)
                                            Else
                                                putty_MouseClickButton(True)
                                            End If
                                        Case 8 ' RI_MOUSE_RIGHT_BUTTON_UP
                                            If Native.GetSystemMetrics(23) = 0 Then ' SM_SWAPBUTTON
                                                putty_MouseClickButton(True)
                                            Else
                                                putty_MouseClickButton(False)
                                            End If
                                    End Select
                                Else
                                    Select Case kbd.Data.Mouse.Data.usButtonFlags

                                        Case 2 ' RI_MOUSE_LEFT_BUTTON_UP
                                            putty_MouseClickButton(False)
                                        Case 8 ' RI_MOUSE_RIGHT_BUTTON_UP
                                            putty_MouseClickButton(False)
                                    End Select
                                End If
                                Select Case kbd.Data.Mouse.Data.usButtonFlags
                                    Case 32 ' RI_MOUSE_MIDDLE_BUTTON_UP
                                        putty_MouseClickButton(False)
                                    Case 1024 ' RI_MOUSE_WHEEL
                                        ' The high bit 32768 of GetAsyncKeyState means key 17 is
                                        ' down right now, so only a wheel turn with that key held
                                        ' starts the Ctrl-wheel task.
                                        If (Native.GetAsyncKeyState(17) And 32768) <> 0 Then
                                            CreateCtrlMouseWheelTask().Start()
                                        End If
                                End Select

                            End If
                        Case 1
                            ' Any key-down inside an embedded PuTTY window or this form ends a
                            ' pending search-dialog open through putty_KeyHit.
                            If kbd.Data.Keyboard.Message = 256 And (isPuttyHandle Or windowHandleForFocusChange = Handle) Then ' WM_KEYDOWN
                                If Not isDetachedPuttyHandle Then putty_KeyHit()
                                ' Pressing VKey 17 while Shift is held, or VKey 16 while Ctrl is
                                ' held, refocuses the connection. This check is separate from the
                                ' shortcut chain below, so the same key-down also reaches
                                ' toolboxshorcuts.
                                If kbd.Data.Keyboard.VKey = 17 And Not isDetachedPuttyHandle Then
                                    If Misc.isShiftPressed() Then ActivateConnection()
                                ElseIf kbd.Data.Keyboard.VKey = 16 And Not isDetachedPuttyHandle Then

                                    If Misc.isCtrlPressed() Then ActivateConnection()

                                End If

                                ' The Ctrl+Shift combinations are tested before the Ctrl-only
                                ' ones, because a Ctrl+Shift press also meets the Ctrl-only test.
                                ' MakeCode 10 with Ctrl selects the previous tab (direction -1),
                                ' MakeCode 11 the next, and VKey 9 does the same with mode 2.
                                If (kbd.Data.Keyboard.MakeCode = 10) And Misc.isCtrlPressed() And Misc.isShiftPressed() And Not isDetachedPuttyHandle Then
                                    ActivateSearchForm(Enums._SearchFormActivation.OpenSearchFormCtrlShiftUp)

                                ElseIf kbd.Data.Keyboard.MakeCode = 11 And Misc.isCtrlPressed() _
                                    And Misc.isShiftPressed() And Not isDetachedPuttyHandle Then

                                    ActivateMoveToWindowForm(Enums._MoveToWindowActivation.OpenMoveToWindowCtrlShiftDown)

                                ElseIf kbd.Data.Keyboard.MakeCode = 10 And Misc.isCtrlPressed() _
                                    And Not isDetachedPuttyHandle Then
                                    If selectTab(-1, 1) Then
                                        tabSwitchInProgress = True
                                    End If

                                ElseIf kbd.Data.Keyboard.MakeCode = 11 And Misc.isCtrlPressed() _
                                    And Not isDetachedPuttyHandle Then
                                    If selectTab(1, 1) Then
                                        tabSwitchInProgress = True
                                    End If

                                ElseIf kbd.Data.Keyboard.VKey = 9 And Misc.isCtrlPressed() _
                                    And Misc.isShiftPressed() And Not isDetachedPuttyHandle Then
                                    If selectTab(-1, 2) Then
                                        tabSwitchInProgress = True
                                    End If

                                ElseIf kbd.Data.Keyboard.VKey = 9 And Misc.isCtrlPressed() _
                                    And Not isDetachedPuttyHandle Then
                                    If selectTab(1, 2) Then
                                        tabSwitchInProgress = True
                                    End If

                                Else
                                    toolboxshorcuts(kbd, isDetachedPuttyHandle)
                                End If
                            End If

                            ' The key-up of VKey 17 ends a tab-switch sequence; IntFaceConList is
                            ' checked first so the focused connection is only dereferenced when
                            ' connections exist.
                            If kbd.Data.Keyboard.Message = 257 AndAlso
                                kbd.Data.Keyboard.VKey = 17 And Not isDetachedPuttyHandle Then ' WM_KEYUP
                                If tabSwitchInProgress Then
                                    tabSwitchInProgress = False
                                    If Core.Runtime.IntFaceConList Is Nothing OrElse Not Core.Runtime.IntFaceConList.Count > 0 Then Exit Try

                                    DirectCast(
                                        Core.Runtime.FocusedIntFaceCon.Protocol.ConnectionWindow.TabController.SelectedTab.Tag,
                                        ConnectionInterfaceControl).LastAccessTime = Now
                                End If
                            End If
                            ' On system key-down, VKey 18 with flags 2, or with flags 0 inside an
                            ' embedded PuTTY window, is passed to default processing without a
                            ' shortcut check; every other system key goes to toolboxshorcuts.
                            If (kbd.Data.Keyboard.Message = 260) And (isPuttyHandle Or windowHandleForFocusChange = Handle) Then ' WM_SYSKEYDOWN
                                If Not isDetachedPuttyHandle Then putty_KeyHit()
                                If ((kbd.Data.Keyboard.VKey = 18) And (kbd.Data.Keyboard.Flags = 2) _
                                    And Not isDetachedPuttyHandle) OrElse (kbd.Data.Keyboard.VKey = 18) _
                                    And kbd.Data.Keyboard.Flags = 0 And isPuttyHandle And Not isDetachedPuttyHandle Then
                                    Exit Try
                                Else
                                    toolboxshorcuts(kbd, isDetachedPuttyHandle)
                                End If
                            End If
                    End Select
                ' WParam 1 means activation. A nonzero LParam without a held Win key refocuses the
                ' connection after 50 ms, and any other activation only updates the flags. WParam
                ' 0 marks the application inactive.
                Case 28 ' WM_ACTIVATEAPP
                    If m.WParam.ToInt32 = 1 Then
                        If m.LParam.ToInt32 <> 0 And Not _isWinKeyPressed Then
                            _isApplicationActive = True
                            _isMenuStripClicked = False
                            ActivateConnection_WithDoubleClickDelay(50)
                        Else
                            _isMenuStripClicked = False
                            _isApplicationActive = True
                        End If
                    ElseIf m.WParam.ToInt32 = 0 Then
                        _isApplicationActive = False
                    End If
                ' While any PuTTY window is embedded, the frame is drawn through DefWindowProc
                ' with wParam 1 (active) whatever wParam was sent, and the base WndProc is
                ' bypassed.
                Case 134 ' WM_NCACTIVATE

                    If Not Core.Runtime.PuttyHandleList.Count > 0 Then Exit Try
                    Native.DefWindowProc(Handle, m.Msg, CType(1, IntPtr), m.LParam)
                    m.Result = CType(1, IntPtr)
                    Exit Sub
                ' A child-window notification is resolved to the control under the cursor; a
                ' MenuStrip there is focused and flagged, so other code can tell a menu click from
                ' a terminal click.
                Case 528 ' WM_PARENTNOTIFY
                    Dim clickedControl As Control = Control.FromChildHandle(Native.WindowFromPoint(Control.MousePosition))

                    If clickedControl IsNot Nothing AndAlso TypeOf clickedControl Is MenuStrip Then

                        _isMenuStripClicked = True
                        clickedControl.Focus()
                    End If
                ' WParam 0 on WM_SIZE while a Win key is held forces this form to the foreground
                ' and refocuses the connection after 50 ms.
                Case 5 ' WM_SIZE
                    If (m.WParam.ToInt32 = 0) And _isWinKeyPressed Then

                        Misc.ForceSetForegroundWindow(Handle)
                        ActivateConnection_WithDoubleClickDelay(50)
                    End If
            End Select
        Catch ex As Exception
        End Try
        ' Exceptions from any case are swallowed above, so default processing always runs except
        ' for WM_NCACTIVATE.
        Call MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Called from WinEventCallBack with the popup's parent as hwnd. A non-positive handle does
    ''' nothing.
    ''' </summary>
    Public Sub handlePuttyPopupWindow(ByVal hwnd As IntPtr, popupWindowHwnd As IntPtr)
        Dim puttyHandle As Integer = CType(hwnd, Integer)

        If puttyHandle > 0 Then
            For Each connectionInterfaceControl As ConnectionInterfaceControl In Core.Runtime.IntFaceConList
                Dim connectionPutty As ConnectionPutty = connectionInterfaceControl.Protocol

                ' A control matches by either its embedded PuTTY handle or its detached one. Each
                ' match gets WM_CLOSE posted to the popup, but only a still-connected control is
                ' switched off and stops the loop.
                If connectionPutty.PuttyHandle = CType(puttyHandle, IntPtr) Or connectionInterfaceControl.DetachedPuttyHandle = puttyHandle Then
                    Native.PostMessage(popupWindowHwnd, 16, 0, 0) ' WM_CLOSE
                    If connectionInterfaceControl.ConnectedState = True Then
                        connectionInterfaceControl.ConnectedState = False
                        Dim tabcoll As Crownwood.Magic.Collections.TabPageCollection = connectionPutty.ConnectionWindow.TabController.TabPages
                        Dim tab As Crownwood.Magic.Controls.TabPage = TryCast(connectionInterfaceControl.Parent, Crownwood.Magic.Controls.TabPage)

                        ' Only the tab that hosts this control, found through its Parent, gets the
                        ' connection-lost mark.
                        For Each openTab As Crownwood.Magic.Controls.TabPage In tabcoll
                            If openTab.Equals(tab) Then
                                addConnectionLostSignToTabTitle(openTab, False)
                                Exit For
                            End If
                        Next
                        Exit For
                    End If
                End If
            Next

            ' Runs after the marking above, so the control just set to disconnected is also
            ' touched.
            For Each c As ConnectionInterfaceControl In Core.Runtime.IntFaceConList
                If Not c.ConnectedState Then
                    puttyResizeDebounceTimerManager.Touch(c)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Maps AltGr plus a virtual key to a toolbox action, each gated by its own setting. The first
    ''' matching key wins, and detached PuTTY windows are excluded except in the last branch. For
    ''' example, with ShortcutCloseTab = 1, key 46 closes the tab; with 2, key 120 does; any other
    ''' value leaves both keys doing nothing.
    ''' </summary>
    Private Sub toolboxshorcuts(ByRef rawkbd As Native.RawInput, isDetachedPuttyHandle As Boolean)
        If rawkbd.Data.Keyboard.VKey = 32 And Misc.isAltGrPressed() And Not isDetachedPuttyHandle Then
            selectTab(1)
        ElseIf rawkbd.Data.Keyboard.VKey = 70 And Misc.isAltGrPressed() And Not isDetachedPuttyHandle Then
            ActivateSearchForm(Enums._SearchFormActivation.OpenSearchFormAltGrF)
        ElseIf rawkbd.Data.Keyboard.VKey = 72 And Misc.isAltGrPressed() And Not isDetachedPuttyHandle Then
            ActivateMoveToWindowForm(Enums._MoveToWindowActivation.OpenMoveToWindowAltGrH)
        ElseIf rawkbd.Data.Keyboard.VKey = 67 And Misc.isAltGrPressed() And Not isDetachedPuttyHandle Then
            If My.Settings.ShortcutQuickConnect = 1 Then
                Core.Runtime.OpenQuickConnectForm(False)
            End If

        ElseIf rawkbd.Data.Keyboard.VKey = 74 And Misc.isAltGrPressed() And Not isDetachedPuttyHandle Then
            If My.Settings.ShortcutSendToQuickConnect = 1 Then
                Core.Runtime.OpenQuickConnectForm(True)
            End If

        ElseIf rawkbd.Data.Keyboard.VKey = 82 And Misc.isAltGrPressed() And Not isDetachedPuttyHandle Then
            ' Unlike the other settings, any nonzero value here enables the shortcut, not just 1.
            If Not My.Settings.ShortcutReconnectTabGracefully = 0 Then
                ReconnectTab(True)
            End If

        ElseIf rawkbd.Data.Keyboard.VKey = 46 And Misc.isAltGrPressed() And Not isDetachedPuttyHandle Then

            If My.Settings.ShortcutCloseTab = 1 Then
                CloseTab()

            End If
        ElseIf rawkbd.Data.Keyboard.VKey = 8 And Misc.isAltGrPressed() And Not isDetachedPuttyHandle Then
            If My.Settings.ShortcutReconnectTab = 1 Then

                ReconnectTab(False)
            End If

        ElseIf rawkbd.Data.Keyboard.VKey = 120 And Misc.isAltGrPressed() And Not isDetachedPuttyHandle Then

            If My.Settings.ShortcutCloseTab = 2 Then

                CloseTab()
            End If
        ElseIf rawkbd.Data.Keyboard.VKey = 122 And Misc.isAltGrPressed() And Not isDetachedPuttyHandle Then
            If My.Settings.ShortcutCloseMarkedTabs = 1 Then
                closeDisconnectedConnections()
            End If
        ElseIf rawkbd.Data.Keyboard.VKey = 123 And Misc.isAltGrPressed() And Not isDetachedPuttyHandle Then
            If My.Settings.ShortcutReconnectMarkedTabs = 1 Then

                reconnectDisconnectedConnections()
            End If
        ElseIf rawkbd.Data.Keyboard.VKey = 83 And Misc.isAltGrPressed() And Not isDetachedPuttyHandle Then
            If My.Settings.ShortcutSwitchWindow = 1 Then
                SwitchConnectionwindow()
            End If
        ElseIf rawkbd.Data.Keyboard.VKey = 112 And Misc.isAltGrPressed() And Not isDetachedPuttyHandle Then
            LoadPanelByShortcut(AppStrings.ShortcutF1())

        ElseIf rawkbd.Data.Keyboard.VKey = 113 And Misc.isAltGrPressed() And Not isDetachedPuttyHandle Then
            LoadPanelByShortcut(AppStrings.ShortcutF2())
        ElseIf rawkbd.Data.Keyboard.VKey = 114 And Misc.isAltGrPressed() And Not isDetachedPuttyHandle Then
            LoadPanelByShortcut(AppStrings.ShortcutF3())
        ElseIf rawkbd.Data.Keyboard.VKey = 115 And Misc.isAltGrPressed() And Not isDetachedPuttyHandle Then
            LoadPanelByShortcut(AppStrings.ShortcutF4())

        ElseIf rawkbd.Data.Keyboard.VKey = 116 And Misc.isAltGrPressed() And Not isDetachedPuttyHandle Then
            If My.Settings.ShortcutCopyFiles = 1 Then
                ' Copying files needs a focused connection, whose Info is passed on.
                If Not Core.Runtime.FocusedIntFaceCon Is Nothing Then
                    Core.Runtime.CopyFiles(Core.Runtime.FocusedIntFaceCon.Info)
                End If

            End If
        ElseIf rawkbd.Data.Keyboard.VKey = 84 And Misc.isAltGrPressed() And Not isDetachedPuttyHandle Then
            If My.Settings.ShortcutToggleConnectionWindow = 1 Then
                ' If either panel is hidden, both are shown and the tree panel is activated; only
                ' when both are visible are both hidden. The two menu checks are kept in step
                ' either way.
                If (Core.Runtime.Windows.treePanel.IsHidden) Or (Core.Runtime.Windows.configPanel.IsHidden) Then
                    Core.Runtime.Windows.treePanel.Show(DockPanel)
                    Core.Runtime.Windows.configPanel.Show(DockPanel)
                    Core.Runtime.Windows.treePanel.Activate()
                    mnuMenu2Item1.Checked = True
                    mnuMenu2Item2.Checked = True
                Else
                    Core.Runtime.Windows.treePanel.Hide()
                    Core.Runtime.Windows.configPanel.Hide()
                    mnuMenu2Item1.Checked = False
                    mnuMenu2Item2.Checked = False
                End If
            End If
        ElseIf rawkbd.Data.Keyboard.VKey = 13 And Misc.isAltGrPressed() _
            AndAlso My.Settings.ShortcutTerminalToggleFullScreen = 1 Then
            Core.Runtime.togglePuTTYFullScreen()
        End If
    End Sub

    ''' <summary>
    ''' Sends one Alt key event with flags 0, then two key-9 events, each as a flags-0 event
    ''' followed by a flags-2 event. No flags-2 event for Alt is sent. Left Alt (164) is used unless
    ''' useRightAlt asks for 165.
    ''' </summary>
    Private Sub SendTaskSwitcherInput(Optional ByVal useRightAlt As Boolean = False)
        Dim inputs As New List(Of Native.INPUT)
        Dim altKey As UShort = If(useRightAlt, CUShort(165), CUShort(164))
        inputs.Add(New Native.INPUT With {.[type] = 1, .ki = New Native.KEYBDINPUT With {.wVk = altKey, .dwFlags = 0}})
        inputs.Add(New Native.INPUT With {.[type] = 1, .ki = New Native.KEYBDINPUT With {.wVk = 9, .dwFlags = 0}})
        inputs.Add(New Native.INPUT With {.[type] = 1, .ki = New Native.KEYBDINPUT With {.wVk = 9, .dwFlags = 2}})
        inputs.Add(New Native.INPUT With {.[type] = 1, .ki = New Native.KEYBDINPUT With {.wVk = 9, .dwFlags = 0}})
        inputs.Add(New Native.INPUT With {.[type] = 1, .ki = New Native.KEYBDINPUT With {.wVk = 9, .dwFlags = 2}})
        If Native.SendInput(CUInt(inputs.Count), inputs.ToArray(), Marshal.SizeOf(GetType(Native.INPUT))) <> CUInt(inputs.Count) Then
            Dim lastError As Object = Marshal.GetLastWin32Error()
        End If
    End Sub

    ''' <summary>
    ''' Clears only the Alt and Ctrl flags; _isWinKeyPressed is left as is.
    ''' </summary>
    Private Sub ResetModifierKeyStates()
        isLeftAltPressed = False
        isControlPressed = False
        isRightAltPressed = False
    End Sub

    ''' <summary>
    ''' Every path ends in CallNextHookEx except the three key-9 branches, which return 1 to hold
    ''' back the original keystroke after sending a replacement sequence. Exceptions are swallowed,
    ''' so the event still goes to the next hook.
    ''' </summary>
    Private Function LowLevelKeyboardHookCallback(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
        Try
            ' A negative nCode must go straight to the next hook without processing.
            If nCode < 0 Then
                Return Native.CallNextHookEx(IntPtr.Zero, nCode, wParam, lParam)
            End If
            Dim hookStruct As Native.KBDLLHOOKSTRUCT = Marshal.PtrToStructure(Of Native.KBDLLHOOKSTRUCT)(lParam)
            ' Events whose flags have bit 16 set skip all tracking and go straight to the next
            ' hook.
            If (hookStruct.flags And 16UL) <> 0 Then
                Return Native.CallNextHookEx(IntPtr.Zero, nCode, wParam, lParam)
            End If
            Dim vkCode As Integer = CInt(hookStruct.vkCode)
            Dim message As Integer = wParam.ToInt32()
            ' The Alt/Ctrl tracking and the key-9 redirect can be turned off by a setting,
            ' separately from the Win-key handling below.
            If Not My.Settings.GeneralDisableFixForAltTab Then
                If message = 256 OrElse message = 260 Then
                    Select Case vkCode
                        Case 164
                            isLeftAltPressed = True
                        Case 165
                            isRightAltPressed = True
                        Case 18
                            isLeftAltPressed = True
                        Case 17, 162, 163
                            isControlPressed = True
                    End Select
                ElseIf message = 257 OrElse message = 261 Then
                    Select Case vkCode
                        Case 164
                            isLeftAltPressed = False
                        Case 165
                            isRightAltPressed = False
                        ' VKey 18 sets only the left-Alt flag on press, but its release clears
                        ' both Alt flags.
                        Case 18
                            isLeftAltPressed = False
                            isRightAltPressed = False
                        Case 17, 162, 163
                            isControlPressed = False
                    End Select
                End If
                If message = 256 OrElse message = 260 Then
                    ' Key 9 is redirected only when the foreground window is in
                    ' puttyHandleListTaskSwitcher. Left Alt alone sends the left-Alt sequence;
                    ' right Alt without Ctrl, or Ctrl with right Alt, sends the right-Alt
                    ' sequence. With left Alt and Ctrl held together, no branch matches and the
                    ' key passes through.
                    If vkCode = 9 Then
                        If isLeftAltPressed AndAlso Not isControlPressed AndAlso Not isRightAltPressed Then
                            Dim isPuttyWindow As Boolean = False
                            Dim foregroundWindow As Integer = CType(Native.GetForegroundWindow(), Integer)
                            For Each puttyHandle As Integer In Core.Runtime.puttyHandleListTaskSwitcher
                                If puttyHandle = foregroundWindow Then
                                    isPuttyWindow = True
                                    SendTaskSwitcherInput(False)
                                    Exit For
                                End If
                            Next
                            If isPuttyWindow Then
                                Return CType(1, IntPtr)
                            End If
                        End If
                        If isRightAltPressed AndAlso Not isControlPressed Then
                            Dim isPuttyWindow As Boolean = False
                            Dim foregroundWindow As Integer = CType(Native.GetForegroundWindow(), Integer)
                            For Each puttyHandle As Integer In Core.Runtime.puttyHandleListTaskSwitcher
                                If puttyHandle = foregroundWindow Then
                                    isPuttyWindow = True
                                    SendTaskSwitcherInput(True)
                                    Exit For
                                End If
                            Next
                            If isPuttyWindow Then
                                Return CType(1, IntPtr)
                            End If
                        End If
                        If isControlPressed AndAlso isRightAltPressed Then
                            Dim isPuttyWindow As Boolean = False
                            Dim foregroundWindow As Integer = CType(Native.GetForegroundWindow(), Integer)
                            For Each puttyHandle As Integer In Core.Runtime.puttyHandleListTaskSwitcher
                                If puttyHandle = foregroundWindow Then
                                    isPuttyWindow = True
                                    SendTaskSwitcherInput(True)
                                    Exit For
                                End If
                            Next
                            If isPuttyWindow Then
                                Return CType(1, IntPtr)
                            End If
                        End If
                    End If
                End If
            End If
            If Not My.Settings.GeneralDisableFixForWinKey Then
                If wParam = CType(256, IntPtr) OrElse wParam = CType(260, IntPtr) Then
                    ' Acts only on the first key-down of 91 or 92, since _isWinKeyPressed stays
                    ' set until the key-up. It raises this form only when the foreground window is
                    ' the PuTTY window of the selected tab.
                    If (vkCode = 91 OrElse vkCode = 92) AndAlso Not _isWinKeyPressed Then
                        _isWinKeyPressed = True
                        If Core.Runtime.IntFaceConList IsNot Nothing AndAlso Core.Runtime.IntFaceConList.Count > 0 Then
                            Dim foregroundWindow As IntPtr = Native.GetForegroundWindow()
                            Dim connectionWindow As UI.Window.Connection = Core.Runtime.FocusedIntFaceCon.Protocol.ConnectionWindow
                            If connectionWindow.TabController.SelectedTab IsNot Nothing AndAlso TryCast(connectionWindow.TabController.SelectedTab.Tag, ConnectionInterfaceControl).Protocol.PuttyHandle = foregroundWindow Then
                                Misc.ForceSetForegroundWindow(Handle)
                            End If
                        End If
                    End If
                ElseIf wParam = CType(257, IntPtr) OrElse wParam = CType(261, IntPtr) Then
                    If vkCode = 91 OrElse vkCode = 92 Then
                        _isWinKeyPressed = False
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
        Return Native.CallNextHookEx(IntPtr.Zero, nCode, wParam, lParam)
    End Function

    ''' <summary>
    ''' Handles only object-create events; the window's class is compared with the PuTTY class
    ''' first, so its title is read only for PuTTY windows.
    ''' </summary>
    Public Sub WinEventCallBack(ByVal hWinEventHook As IntPtr, ByVal [event] As UInteger, ByVal hwnd As IntPtr, ByVal idObject As Integer, _
        ByVal idChild As Integer, ByVal dwEventThread As UInteger, ByVal dwmsEventTime As UInteger)
        If [event] = 32768 Then ' EVENT_OBJECT_CREATE
            ' Check for PuTTY Popup window
            Dim classText As New StringBuilder(255)
            If Native.GetClassName(CType(hwnd, Long), classText, classText.Capacity) <> 0 AndAlso String.Equals(classText.ToString(), AppStrings.PuttyWindowClass()) Then
                ' The length is increased by one so the buffer also holds the terminating
                ' character.
                Dim windowTitleLength As Integer = Native.GetWindowTextLength(hwnd) + 1
                Dim windowTitle As New StringBuilder(windowTitleLength)
                Native.GetWindowText(CType(hwnd, Integer), windowTitle, windowTitle.Capacity)
                Dim titleText As String = windowTitle.ToString()
                If String.Equals(titleText, AppStrings.PuttyPopupTitle1()) Or String.Equals(titleText, AppStrings.PuttyPopupTitle2()) Then
                    ' The popup's parent is the PuTTY window used to find the owning connection.
                    Dim parentHandle As IntPtr = Native.GetParent(hwnd)
                    handlePuttyPopupWindow(parentHandle, hwnd)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finds the connection whose embedded PuTTY window is in the foreground, unless the search or
    ''' move-to-window form is active, and makes it the focused connection. LastAccessTime is
    ''' updated only when that connection's window title differs from the currently focused one.
    ''' </summary>
    Private Sub putty_MouseClickButton(Optional ByVal onlyFocusConnection As Boolean = False)
        Dim foregroundWindow As Integer = CType(Native.GetForegroundWindow(), Integer)
        Dim connectionPutty As ConnectionPutty
        Dim currentThreadId As Integer
        Dim processId As Integer
        If Not _focusChangeInProgress Then
            For Each connectionInterfaceControl As ConnectionInterfaceControl In Core.Runtime.IntFaceConList
                connectionPutty = connectionInterfaceControl.Protocol
                If connectionPutty.PuttyHandle = CType(foregroundWindow, IntPtr) And Not searchFormIsActive And Not moveToWindowIsActive Then
                    If connectionInterfaceControl.Protocol.ConnectionWindow.Text <> Core.Runtime.FocusedIntFaceCon.Protocol.ConnectionWindow.Text Then
                        connectionInterfaceControl.LastAccessTime = Now
                    End If
                    Core.Runtime.setFocusedIntFaceCon(connectionInterfaceControl)
                    ' With onlyFocusConnection the foreground is left alone; otherwise focus is
                    ' moved explicitly below.
                    If onlyFocusConnection Then
                        Exit For
                    End If
                    currentThreadId = Native.GetCurrentThreadId()
                    ' The thread is taken from the PuTTY process's main window handle, while the
                    ' foreground switch below uses the stored PuttyHandle.
                    Dim puttyThreadId As Integer = Native.GetWindowThreadProcessId(connectionPutty.PuttyProcess.MainWindowHandle, processId)
                    _focusChangeInProgress = True
                    ' PuTTY's thread input is attached to this thread while this form and then
                    ' PuTTY are brought to the foreground. It is detached again afterwards, and
                    ' the modifier flags are reset.
                    Native.AttachThreadInput(CUInt(puttyThreadId), CUInt(currentThreadId), True)
                    If Not Focused Then
                        Native.SetForegroundWindow(Handle)
                    End If
                    Native.SetForegroundWindow(connectionPutty.PuttyHandle)
                    Native.AttachThreadInput(CUInt(puttyThreadId), CUInt(currentThreadId), False)
                    ResetModifierKeyStates()
                    _focusChangeInProgress = False
                    Return
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Any key or qualifying click ends a pending search-dialog open, which also stops WM_INPUT
    ''' from passing its gate on that flag alone.
    ''' </summary>
    Private Sub putty_KeyHit()
        If openConnectionInSearchDialogIsInProgress Then
            openConnectionInSearchDialogIsInProgress = False
        End If
    End Sub

    ''' <summary>
    ''' Prefers the tree panel and falls back to the config panel; if both are hidden, nothing is
    ''' activated.
    ''' </summary>
    Public Sub ActivateNoTabs()
        If Core.Runtime.Windows.treePanel.DockState <> DockState.Hidden Then
            Core.Runtime.Windows.treePanel.Activate()
            Return
        End If
        If Core.Runtime.Windows.configPanel.DockState <> DockState.Hidden Then
            Core.Runtime.Windows.configPanel.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Nothing happens while a child window is visible. Otherwise focus goes, in order, to an
    ''' enabled multi-input box, to the focused connection's protocol, or to the side panels when
    ''' there are no connections.
    ''' </summary>
    Public Sub ActivateConnection()
        If Core.Runtime.ChildWindowIsVisible = 0 Then
            If MultiInputComboBox.Enabled Then
                MultiInputComboBox.Focus()
                Return
            End If
            If Core.Runtime.IntFaceConList IsNot Nothing AndAlso Core.Runtime.IntFaceConList.Count > 0 Then
                Core.Runtime.FocusedIntFaceCon.Protocol.Focus()
                ResetModifierKeyStates()
                Return
            End If
            ActivateNoTabs()
        End If
    End Sub

    ''' <summary>
    ''' Same priority as ActivateConnection, but the connection part is deferred. With -1 the wait
    ''' is the system double-click time; a value such as 50 waits 50 ms. An enabled multi-input box
    ''' is focused at once with no delay.
    ''' </summary>
    Public Sub ActivateConnection_WithDoubleClickDelay(Optional ByVal customWaitTimeInMillis As Integer = -1, Optional ByVal force As Boolean = False, Optional ByVal bringMainAppToForegroundAtFirst As Boolean = False)
        If Core.Runtime.ChildWindowIsVisible = 0 Then
            If MultiInputComboBox.Enabled Then
                MultiInputComboBox.Focus()
                Return
            End If
            Dim waitTime As Integer = 0
            If customWaitTimeInMillis = -1 Then
                waitTime = CInt(Core.Runtime.MouseDoubleClickTime)
            Else
                waitTime = customWaitTimeInMillis
            End If
            ' ActivateConnectionAfterDelay runs as a continuation of the delay task, not inline,
            ' and receives force and bringMainAppToForegroundAtFirst unchanged.
            Task.Delay(waitTime).ContinueWith(Sub(t) ActivateConnectionAfterDelay(force, bringMainAppToForegroundAtFirst))
        End If
    End Sub
End Class

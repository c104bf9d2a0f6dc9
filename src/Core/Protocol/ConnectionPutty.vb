Imports System.IO
Imports System.Runtime.InteropServices
Imports WinSSHTerm.Tools

Namespace Core.Protocol
    ''' <summary>
    ''' The terminal client (PuTTY) process behind one ConnectionInterfaceControl, and the connection
    ''' window whose tab shows it.
    ''' </summary>
    Public Class ConnectionPutty

        ''' <summary>
        ''' The terminal window; IntPtr.Zero until it is known.
        ''' </summary>
        Public Property PuttyHandle As IntPtr

        Public Property PuttyProcess As Process

        Public Property ConnectionWindow As UI.Window.Connection

        ''' <summary>
        ''' The control (in its tab) this session belongs to.
        ''' </summary>
        Public Property InterfaceControl As ConnectionInterfaceControl

        ' Embedding the terminal window into the tab (user32). Outside Windows these throw, and the
        ' terminal stays in its own window.
        <DllImport("user32.dll", SetLastError:=True)>
        Private Shared Function SetParent(hWndChild As IntPtr, hWndNewParent As IntPtr) As IntPtr
        End Function

        <DllImport("user32.dll", SetLastError:=True)>
        Private Shared Function SetWindowLong(hWnd As IntPtr, nIndex As Integer, dwNewLong As Integer) As Integer
        End Function

        <DllImport("user32.dll", SetLastError:=True)>
        Private Shared Function MoveWindow(hWnd As IntPtr, x As Integer, y As Integer, nWidth As Integer, nHeight As Integer, <MarshalAs(UnmanagedType.Bool)> bRepaint As Boolean) As <MarshalAs(UnmanagedType.Bool)> Boolean
        End Function

        <DllImport("user32.dll")>
        Private Shared Function ShowWindow(hWnd As IntPtr, nCmdShow As Integer) As <MarshalAs(UnmanagedType.Bool)> Boolean
        End Function

        Private Const GWL_STYLE As Integer = -16
        Private Const WS_VISIBLE As Integer = &H10000000
        Private Const SW_MAXIMIZE As Integer = 3
        Private Const SW_RESTORE As Integer = 9

        Public Sub New(ifc As ConnectionInterfaceControl, window As UI.Window.Connection)
            InterfaceControl = ifc
            ConnectionWindow = window
        End Sub

        ''' <summary>
        ''' The terminal client's command line for a connection: the program's session (-load),
        ''' SSH with the connection's port, user, password and private key (a path relative to the
        ''' program folder is taken from there), agent and X11 forwarding, the jump server as a
        ''' local proxy command (plink -nc, or the connection's own proxy command), the custom
        ''' command-line arguments, and the host last.
        ''' </summary>
        Public Shared Function BuildArguments(conInfo As ConnectionInfo) As String
            Dim args As New CLIArguments()
            args.Add("-load")
            args.Add(Info.General.PuttySessionName)
            args.Add("-ssh")
            If Not String.IsNullOrWhiteSpace(conInfo.Port) Then
                args.Add("-P")
                args.Add(conInfo.Port.Trim())
            End If
            If Not String.IsNullOrWhiteSpace(conInfo.Username) Then
                args.Add("-l")
                args.Add(conInfo.Username)
            End If
            If Not String.IsNullOrEmpty(conInfo.Password) Then
                args.Add("-pw")
                args.Add(conInfo.Password)
            End If
            If Not String.IsNullOrWhiteSpace(conInfo.PrivateKey) Then
                args.Add("-i")
                args.Add(getFullPath(conInfo.PrivateKey))
            End If
            If conInfo.SAllowAgentForwarding = My.Resources.AllowAgentForwardingStringArray_Yes Then
                args.Add("-A")
            ElseIf conInfo.SAllowAgentForwarding = My.Resources.AllowAgentForwardingStringArray_No Then
                args.Add("-a")
            End If
            If conInfo.SX11Forward = My.Resources.X11ForwardStringArray_No Then
                args.Add("-x")
            End If
            If conInfo.PSshProxy = My.Resources.stringTrue AndAlso Not String.IsNullOrWhiteSpace(conInfo.PHost) Then
                args.Add("-proxycmd")
                args.Add(BuildProxyCommand(conInfo))
            End If
            If Not String.IsNullOrWhiteSpace(conInfo.CmdLine) Then
                args.Add(conInfo.CmdLine.Trim(), False)
            End If
            args.Add(conInfo.Hostname)
            Return args.ToString()
        End Function

        ''' <summary>
        ''' The jump server hop: the connection's own proxy command when it has one, else plink
        ''' to the jump server, tunnelling to the target (%host:%port, filled in by the terminal
        ''' client).
        ''' </summary>
        Public Shared Function BuildProxyCommand(conInfo As ConnectionInfo) As String
            If Not String.IsNullOrWhiteSpace(conInfo.PTelnetCmd) Then
                Return conInfo.PTelnetCmd.Trim()
            End If
            Dim proxy As New CLIArguments()
            proxy.Add(Misc.getConfiguredPlinkPath())
            proxy.Add("-ssh")
            If Not String.IsNullOrWhiteSpace(conInfo.PPort) Then
                proxy.Add("-P")
                proxy.Add(conInfo.PPort.Trim())
            End If
            If Not String.IsNullOrWhiteSpace(conInfo.PUser) Then
                proxy.Add("-l")
                proxy.Add(conInfo.PUser.Trim())
            End If
            If Not String.IsNullOrEmpty(conInfo.PPassword) Then
                proxy.Add("-pw")
                proxy.Add(conInfo.PPassword)
            End If
            If Not String.IsNullOrWhiteSpace(conInfo.PPrivKey) Then
                proxy.Add("-i")
                proxy.Add(getFullPath(conInfo.PPrivKey))
            End If
            proxy.Add("-nc")
            proxy.Add("%host:%port")
            proxy.Add(conInfo.PHost.Trim())
            Return proxy.ToString()
        End Function

        ''' <summary>
        ''' Paths are stored relative to the program folder when they lie inside it.
        ''' </summary>
        Private Shared Function getFullPath(filePath As String) As String
            Return Path.GetFullPath(Path.Combine(Info.General.HomePath, filePath.Trim()))
        End Function

        ''' <summary>
        ''' Starts the terminal client for the control's connection and embeds its window into the
        ''' tab. A session that ends marks its tab with the connection-lost sign. False when the
        ''' client could not be started.
        ''' </summary>
        Public Function Connect() As Boolean
            Try
                Dim puttyPath As String = Misc.getConfiguredPuTTYPath()
                If Not File.Exists(puttyPath) Then
                    Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, My.Language.strFileError & Path.GetFullPath(puttyPath) & " " & My.Language.strRunScriptNotFound, False)
                    Return False
                End If
                PuttyProcess = New Process()
                PuttyProcess.StartInfo.FileName = puttyPath
                PuttyProcess.StartInfo.Arguments = BuildArguments(InterfaceControl.Info)
                PuttyProcess.StartInfo.UseShellExecute = False
                PuttyProcess.EnableRaisingEvents = True
                AddHandler PuttyProcess.Exited, AddressOf puttyProcess_Exited
                PuttyProcess.Start()
                InterfaceControl.ConnectedState = True
                embed()
                Return True
            Catch ex As Exception
                Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, False)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Puts the terminal window into the tab (borderless, filling it). Without the Windows API
        ''' it stays in its own window.
        ''' </summary>
        Private Sub embed()
            Try
                PuttyProcess.WaitForInputIdle(3000)
                PuttyHandle = PuttyProcess.MainWindowHandle
                SetParent(PuttyHandle, InterfaceControl.Handle)
                SetWindowLong(PuttyHandle, GWL_STYLE, WS_VISIBLE)
                MoveWindow(PuttyHandle, 0, 0, InterfaceControl.Width, InterfaceControl.Height, True)
                Runtime.PuttyHandleList.Add(PuttyHandle)
                Runtime.puttyHandleListTaskSwitcher.Add(PuttyHandle.ToInt32())
            Catch ex As Exception
                Runtime.MessageCollector.AddMessage(MsgClass.InfoMsg, "The terminal window could not be embedded: " & ex.Message, True)
            End Try
        End Sub

        ''' <summary>
        ''' The session ended (the terminal client exited): the control is marked disconnected and
        ''' its tab gets the connection-lost sign, once.
        ''' </summary>
        Private Sub puttyProcess_Exited(sender As Object, e As EventArgs)
            If Not Object.ReferenceEquals(sender, PuttyProcess) Then Exit Sub
            Try
                Dim mark As Action =
                    Sub()
                        If InterfaceControl.ConnectedState Then
                            InterfaceControl.ConnectedState = False
                            Dim page As Crownwood.Magic.Controls.TabPage = TryCast(InterfaceControl.Parent, Crownwood.Magic.Controls.TabPage)
                            If page IsNot Nothing Then My.Forms._MainForm.addConnectionLostSignToTabTitle(page, True)
                        End If
                    End Sub
                If InterfaceControl.IsHandleCreated AndAlso InterfaceControl.InvokeRequired Then
                    InterfaceControl.BeginInvoke(mark)
                Else
                    mark()
                End If
            Catch ex As Exception
                Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
            End Try
        End Sub

        ''' <summary>
        ''' Joins this thread's input to the terminal window's thread, so a focus change to another
        ''' process's window is allowed. Every AttachThread is paired with a DetachThread.
        ''' </summary>
        Public Sub AttachThread()
            setThreadInput(True)
        End Sub

        Public Sub DetachThread()
            setThreadInput(False)
        End Sub

        Private Sub setThreadInput(attach As Boolean)
            Try
                Dim processId As Integer
                Dim puttyThreadId As Integer = Native.GetWindowThreadProcessId(PuttyHandle, processId)
                Native.AttachThreadInput(CUInt(puttyThreadId), CUInt(Native.GetCurrentThreadId()), attach)
            Catch ex As Exception
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, "Error joining the terminal's input thread: " & ex.Message, True)
            End Try
        End Sub

        ''' <summary>
        ''' Gives the terminal window the foreground. Callers attach the thread input first.
        ''' </summary>
        Public Sub Focus()
            Try
                Native.SetForegroundWindow(PuttyHandle)
            Catch ex As Exception
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, "Error focusing the terminal: " & ex.Message, True)
            End Try
        End Sub

        ''' <summary>
        ''' Ends the session: the terminal client is ended (unless keepProcess), and unless keepTab
        ''' the tab is removed, the control leaves the open connections, and a connection window
        ''' left without tabs closes. Unless silent, the next connection is activated.
        ''' </summary>
        Public Sub Close(ByVal keepTab As Boolean, ByVal keepProcess As Boolean, ByVal silent As Boolean)
            Try
                If Not keepProcess Then
                    endProcess()
                End If
                If keepTab Then Exit Sub

                Runtime.IntFaceConList.Remove(InterfaceControl)
                Dim page As Crownwood.Magic.Controls.TabPage = TryCast(InterfaceControl.Parent, Crownwood.Magic.Controls.TabPage)
                If page IsNot Nothing AndAlso ConnectionWindow IsNot Nothing Then
                    ConnectionWindow.TabController.TabPages.Remove(page)
                    page.Dispose()
                End If

                If Object.ReferenceEquals(Runtime.FocusedIntFaceCon, InterfaceControl) Then
                    Dim nextIfc As ConnectionInterfaceControl = Nothing
                    If ConnectionWindow IsNot Nothing AndAlso ConnectionWindow.TabController.SelectedTab IsNot Nothing Then
                        nextIfc = TryCast(ConnectionWindow.TabController.SelectedTab.Tag, ConnectionInterfaceControl)
                    ElseIf Runtime.IntFaceConList.Count > 0 Then
                        nextIfc = Runtime.IntFaceConList(0)
                    End If
                    Runtime.setFocusedIntFaceCon(nextIfc)
                End If

                If ConnectionWindow IsNot Nothing AndAlso ConnectionWindow.TabController.TabPages.Count = 0 AndAlso Runtime.WindowList.Contains(ConnectionWindow) Then
                    Runtime.WindowList.Remove(ConnectionWindow)
                    ConnectionWindow.Close()
                End If

                If Not silent Then My.Forms._MainForm.ActivateConnection()
            Catch ex As Exception
                Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
            End Try
        End Sub

        Private Sub endProcess()
            Dim proc As Process = PuttyProcess
            PuttyProcess = Nothing
            Runtime.PuttyHandleList.Remove(PuttyHandle)
            Runtime.DetachedPuttyHandleList.Remove(PuttyHandle)
            Runtime.puttyHandleListTaskSwitcher.Remove(PuttyHandle.ToInt32())
            PuttyHandle = IntPtr.Zero
            If proc IsNot Nothing Then
                RemoveHandler proc.Exited, AddressOf puttyProcess_Exited
                Try
                    If Not proc.HasExited Then proc.Kill()
                Catch ex As Exception
                    Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Detaches the terminal window from its tab into a window of its own (the handle goes to
        ''' the detached list), or puts a detached one back.
        ''' </summary>
        Public Sub ToggleDetached()
            Try
                If InterfaceControl.DetachedPuttyHandle = 0 Then
                    InterfaceControl.DetachedPuttyHandle = PuttyHandle.ToInt32()
                    Runtime.DetachedPuttyHandleList.Add(PuttyHandle)
                    Runtime.PuttyHandleList.Remove(PuttyHandle)
                    SetParent(PuttyHandle, IntPtr.Zero)
                Else
                    InterfaceControl.DetachedPuttyHandle = 0
                    Runtime.DetachedPuttyHandleList.Remove(PuttyHandle)
                    Runtime.PuttyHandleList.Add(PuttyHandle)
                    SetParent(PuttyHandle, InterfaceControl.Handle)
                    MoveWindow(PuttyHandle, 0, 0, InterfaceControl.Width, InterfaceControl.Height, True)
                End If
            Catch ex As Exception
                Runtime.MessageCollector.AddMessage(MsgClass.InfoMsg, "The terminal window could not be moved: " & ex.Message, True)
            End Try
        End Sub

        ''' <summary>
        ''' The terminal window maximized over its screen, or back.
        ''' </summary>
        Public Sub ToggleFullScreen(fullScreen As Boolean)
            Try
                If fullScreen Then
                    SetParent(PuttyHandle, IntPtr.Zero)
                    ShowWindow(PuttyHandle, SW_MAXIMIZE)
                Else
                    ShowWindow(PuttyHandle, SW_RESTORE)
                    SetParent(PuttyHandle, InterfaceControl.Handle)
                    MoveWindow(PuttyHandle, 0, 0, InterfaceControl.Width, InterfaceControl.Height, True)
                End If
            Catch ex As Exception
                Runtime.MessageCollector.AddMessage(MsgClass.InfoMsg, "The terminal window could not be resized: " & ex.Message, True)
            End Try
        End Sub

        ''' <summary>
        ''' Fits an embedded terminal window to its tab (a detached one keeps its size).
        ''' </summary>
        Public Sub ResizeToTab()
            If PuttyHandle = IntPtr.Zero OrElse InterfaceControl.DetachedPuttyHandle <> 0 Then Exit Sub
            Try
                MoveWindow(PuttyHandle, 0, 0, InterfaceControl.Width, InterfaceControl.Height, True)
            Catch ex As Exception
                Runtime.MessageCollector.AddMessage(MsgClass.InfoMsg, "The terminal window could not be resized: " & ex.Message, True)
            End Try
        End Sub

        ''' <summary>
        ''' Repaints the frame around the embedded terminal.
        ''' </summary>
        Public Sub RepaintBorderArea()
            Try
                InterfaceControl.Invalidate()
                InterfaceControl.Update()
            Catch ex As Exception
                Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
            End Try
        End Sub

    End Class
End Namespace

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
        ''' Ends the session and removes its tab (issue 5: opening and closing connections).
        ''' </summary>
        Public Sub Close(ByVal a As Boolean, ByVal b As Boolean, ByVal c As Boolean)
            Throw New NotImplementedException()
        End Sub

        ''' <summary>
        ''' Repaints the frame around the embedded terminal (issue 5).
        ''' </summary>
        Public Sub RepaintBorderArea()
            Throw New NotImplementedException()
        End Sub

    End Class
End Namespace

Imports WinSSHTerm.Core

Namespace Tools
Partial Public Class Misc

#Region "Multi input"
    ''' <summary>
    ''' WM_CHAR: the character is carried in wParam.
    ''' </summary>
    Private Const WM_CHAR As Integer = &H102

    ''' <summary>
    ''' Posts one key message to the terminal window of a session: the detached window when the
    ''' terminal is detached from its tab, else the embedded one. For WM_CHAR the character c is
    ''' posted (wParam is ignored); for key messages (WM_KEYDOWN, WM_KEYUP) wParam holds the key code
    ''' and c is Nothing. A session without a known window gets nothing.
    ''' </summary>
    Public Shared Sub postMessageToPuttyInstances(protocol As Protocol.ConnectionPutty, ifc As ConnectionInterfaceControl, c As Char, msg As Integer, wParam As Keys, lParam As UInteger)
        Try
            Dim puttyHandle As IntPtr = IntPtr.Zero
            If ifc IsNot Nothing AndAlso ifc.DetachedPuttyHandle <> 0 Then
                puttyHandle = New IntPtr(ifc.DetachedPuttyHandle)
            ElseIf protocol IsNot Nothing Then
                puttyHandle = protocol.PuttyHandle
            End If
            If puttyHandle = IntPtr.Zero Then Exit Sub

            Dim messageParam As Integer = CInt(wParam)
            If msg = WM_CHAR Then
                messageParam = AscW(c)
            End If

            ' e.g. "MultiInput: 0x3A0912 0x102 97 0" for the character "a".
            Trace.WriteLine(String.Format("0x{0:X} 0x{1:X} {2} {3}", puttyHandle.ToInt64(), msg, messageParam, lParam), "MultiInput")
            Native.PostMessage(puttyHandle, msg, messageParam, CInt(lParam))
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, "Error sending input to the terminal: " & ex.Message, True)
        End Try
    End Sub
#End Region

End Class
End Namespace

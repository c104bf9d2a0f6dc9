' Text box for a tool strip that forwards keystrokes to every connected terminal selected for
' multi-input, posting window messages through Tools.Misc.postMessageToPuttyInstances. Navigation
' keys are forwarded and then fall through to normal handling. Tab and Escape are forwarded and
' swallowed. Shift, Control and Alt combinations are sent as modifier sequences and never reach
' the text box itself.
Imports WinSSHTerm.Core
Imports WinSSHTerm.Core.Runtime.Windows
Imports System.Windows.Forms.Control

Public Class MyToolStripTextBox
    Inherits ToolStripTextBox

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, keyData As System.Windows.Forms.Keys) As Boolean

        ' Only key-down messages are forwarded, so each key is posted once. Every other message
        ' goes straight to the base class.
        If (Not (msg.Msg = WM_SYSKEYDOWN Or msg.Msg = WM_KEYDOWN)) Then
            ' keypress is returned only on keydown
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If

        ' The cases compare the whole keyData, modifier bits included, so only unmodified keys
        ' match. Shift+Down is Keys.Down Or Keys.Shift and is handled by the Shift branch instead.
        ' Navigation keys have no Return and continue to the modifier checks and then the base
        ' class.
        Select Case keyData
            Case Keys.Down, Keys.Up, Keys.Right, Keys.Left, Keys.PageDown, Keys.PageUp, Keys.Delete, Keys.Insert, Keys.End, Keys.Home
                ' arrow changes will be processed on the active terminal
                postMessageToActiveTerminals(keyData)
            Case Keys.Tab
                postMessageToActiveTerminals(keyData)

                ' treae gets the focus or the next terminal
                Return True
            Case Keys.Escape
                postMessageToActiveTerminals(keyData)

                ' devenv gets the focus
                Return True
        End Select
        ' ModifierKeys reads the live keyboard state, not keyData. Shift is tested before Control
        ' and Alt, so Ctrl+Shift+K takes only the Shift branch and no Control press is sent.
        Dim controlkeydown As Boolean = (ModifierKeys And Keys.Control) > 0
        Dim shiftkeydown As Boolean = (ModifierKeys And Keys.Shift) > 0
        Dim altkeydown As Boolean = (ModifierKeys And Keys.Alt) > 0
        If shiftkeydown Then
            For Each t As ConnectionInterfaceControl In Core.Runtime.IntFaceConList
                If t.ConnectedState And t.MultiInputSelectedState Then
                    Dim prot As Core.Protocol.ConnectionPutty = t.Protocol
                    ' The order is Shift down, key down, Shift up, so the session sees the key
                    ' while Shift is held.
                    Tools.Misc.postMessageToPuttyInstances(prot, t, Nothing, WM_KEYDOWN, Keys.Shift, 0)
                    ' Masking with Keys.KeyCode strips the modifier bits, so Shift+A (Keys.A Or
                    ' Keys.Shift) is posted as plain Keys.A between the Shift down and up.
                    Tools.Misc.postMessageToPuttyInstances(prot, t, Nothing, WM_KEYDOWN, keyData And Keys.KeyCode, 0)
                    Tools.Misc.postMessageToPuttyInstances(prot, t, Nothing, WM_KEYUP, Keys.Shift, 0)
                End If
            Next
            ' Returning True marks the key as handled, so the text box does not also type it.
            Return True
        ElseIf controlkeydown Then
            ' With no key code left after masking there is nothing to pair with Control, so the
            ' key is swallowed and nothing is posted.
            If (keyData And Keys.KeyCode) = 0 Then
                Return True
            End If
            For Each t As ConnectionInterfaceControl In Core.Runtime.IntFaceConList
                If t.ConnectedState And t.MultiInputSelectedState Then
                    Dim prot As Core.Protocol.ConnectionPutty = t.Protocol
                    Tools.Misc.postMessageToPuttyInstances(prot, t, Nothing, WM_KEYDOWN, Keys.Control, 0)
                    Tools.Misc.postMessageToPuttyInstances(prot, t, Nothing, WM_KEYDOWN, keyData And Keys.KeyCode, 0)
                    Tools.Misc.postMessageToPuttyInstances(prot, t, Nothing, WM_KEYUP, Keys.Control, 0)
                End If
            Next
            Return True
        ElseIf altkeydown Then
            For Each t As ConnectionInterfaceControl In Core.Runtime.IntFaceConList
                If t.ConnectedState And t.MultiInputSelectedState Then
                    Dim prot As Core.Protocol.ConnectionPutty = t.Protocol
                    ' Bit 29 of a key message's lParam is the Win32 context code that marks Alt as
                    ' held. No Alt key-down is posted. The key goes out with this flag and is
                    ' followed by an Alt key-up carrying the same flag.
                    Dim lParam As UInteger = &H20000000UI
                    Tools.Misc.postMessageToPuttyInstances(prot, t, Nothing, WM_KEYDOWN, keyData And Keys.KeyCode, lParam)
                    Tools.Misc.postMessageToPuttyInstances(prot, t, Nothing, WM_KEYUP, Keys.Alt, lParam)
                End If
            Next
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Posts only a key-down with lParam 0 and no matching key-up, to each terminal that is both
    ''' connected and selected.
    ''' </summary>
    Private Sub postMessageToActiveTerminals(key As Keys)
        For Each t As ConnectionInterfaceControl In Core.Runtime.IntFaceConList
            If t.ConnectedState And t.MultiInputSelectedState Then
                Tools.Misc.postMessageToPuttyInstances(t.Protocol, t, Nothing, WM_KEYDOWN, key, 0)
            End If
        Next
    End Sub


End Class

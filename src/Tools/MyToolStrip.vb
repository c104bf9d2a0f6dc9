' Tool strip that focuses itself on a mouse-activate message when it can take focus but lacks it,
' then passes the message on to the base handler.
Namespace Tools
Public Class MyToolStrip
    Inherits System.Windows.Forms.ToolStrip

    Private Const WM_MOUSEACTIVATE As Integer = &H21
    Private Shared SuppressSequentialMouseActivate As Boolean = False

    Public Sub New()
        MyBase.New()
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = WM_MOUSEACTIVATE And Me.CanFocus And Not Me.Focused Then
            Me.Focus()
        End If
        MyBase.WndProc(m)
    End Sub

End Class
End Namespace

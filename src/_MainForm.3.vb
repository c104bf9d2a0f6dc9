Imports System.ComponentModel
Imports WinSSHTerm.Tools

Partial Public Class _MainForm
    Inherits BaseForm

#Region " Vars "
#End Region

#Region " Start and members the other parts call "

    ''' <summary>
    ''' Start: restores the window's bounds and the dock layout (the tree and config panels, see
    ''' Config.Settings.Load), then makes the window visible; it starts at Opacity 0 so the layout
    ''' is not seen while it is built.
    ''' </summary>
    Private Sub _MainForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Call New Config.Settings.Load(Me).Main()
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strTheError & ex.Message, True)
        Finally
            Opacity = 1
        End Try
    End Sub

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
    ''' Resizes the terminal windows to their tabs (issue 5, opening connections).
    ''' </summary>
    Private Sub ResizeConnectionWindows()
        Throw New NotImplementedException()
    End Sub

    ''' <summary>
    ''' Shows in the title whether this is the master instance (issue 3, main window joins).
    ''' </summary>
    Private Sub updateTitleBarMessage()
        Throw New NotImplementedException()
    End Sub

    ''' <summary>
    ''' Ctrl+mouse wheel over a terminal changes its font size (issue 5).
    ''' </summary>
    Private Function CreateCtrlMouseWheelTask() As Task
        Throw New NotImplementedException()
    End Function

    ''' <summary>
    ''' Opens the window that moves the selected tab to another connection window (issue 5).
    ''' </summary>
    Private Sub ActivateMoveToWindowForm(ByVal sel As Integer)
        Throw New NotImplementedException()
    End Sub

    ''' <summary>
    ''' The connection that loses the focus on a tab switch (issue 5).
    ''' </summary>
    Private Sub deactivateConnection()
        Throw New NotImplementedException()
    End Sub

    ''' <summary>
    ''' Updates the menus after a search or history switch (issue 3).
    ''' </summary>
    Private Sub SetDynamicMenuStrip()
        Throw New NotImplementedException()
    End Sub

    ''' <summary>
    ''' Whether tabPage is the selected tab of its window; without the second argument it is
    ''' selected again after its title changed (issue 5).
    ''' </summary>
    Private Function A(tabPage As Crownwood.Magic.Controls.TabPage, Optional ByVal isCheck As Boolean = False) As Boolean
        Throw New NotImplementedException()
    End Function

    ''' <summary>
    ''' Refreshes the state of the focused connection before the scripts window opens (issue 6).
    ''' </summary>
    Private Sub refreshFocusedConnectionState()
        Throw New NotImplementedException()
    End Sub

    ''' <summary>
    ''' The update check of the Info menu (issue 8).
    ''' </summary>
    Private Sub checkForUpdates(ByVal sel As Integer)
        Throw New NotImplementedException()
    End Sub

#End Region

End Class

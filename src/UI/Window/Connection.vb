Imports WeifenLuo.WinFormsUI.Docking

Namespace UI.Window
	''' <summary>
	''' A dock window holding the tabs of the open sessions, one TabPage per
	''' ConnectionInterfaceControl (the page's Tag). Its Text is the window name, which callers
	''' compare to find the window (see Core.Runtime.WindowList).
	''' </summary>
	Public Class Connection

		Public Sub New()
			InitializeComponent()
		End Sub

		''' <summary>
		''' A connection window named windowName (one of My.Language.strconnectionWindowName*).
		''' </summary>
		Public Sub New(windowName As String)
			Me.New()
			Text = windowName
			TabText = windowName
			Name = windowName
		End Sub

		''' <summary>
		''' Adds the control in a new tab titled title, the control's page Tag pointing back at it,
		''' and selects the tab.
		''' </summary>
		Public Function AddTab(ifc As Core.ConnectionInterfaceControl, title As String) As Crownwood.Magic.Controls.TabPage
			Dim page As New Crownwood.Magic.Controls.TabPage()
			page.Title = title
			page.Tag = ifc
			ifc.Dock = DockStyle.Fill
			page.Controls.Add(ifc)
			TabController.TabPages.Add(page)
			TabController.SelectedTab = page
			Return page
		End Function

		''' <summary>
		''' A tab picked by the user becomes the focused connection and is stamped for the history.
		''' </summary>
		Private Sub TabController_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabController.SelectedIndexChanged
			Try
				If TabController.SelectedTab Is Nothing Then Exit Sub
				Dim ifc As Core.ConnectionInterfaceControl = TryCast(TabController.SelectedTab.Tag, Core.ConnectionInterfaceControl)
				If ifc IsNot Nothing AndAlso Not Object.ReferenceEquals(ifc, Core.Runtime.FocusedIntFaceCon) Then
					Core.Runtime.setFocusedIntFaceCon(ifc)
					ifc.LastAccessTime = Now
				End If
			Catch ex As Exception
				Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
			End Try
		End Sub

		''' <summary>
		''' The tab menu (right click): close, reconnect, move to another window, detach or
		''' reattach the terminal window, and copy files.
		''' </summary>
		Private Sub TabController_MouseUp(sender As Object, e As MouseEventArgs) Handles TabController.MouseUp
			If e.Button <> MouseButtons.Right Then Exit Sub
			For i As Integer = 0 To TabController.TabCount - 1
				If TabController.GetTabRect(i).Contains(e.Location) Then
					TabController.SelectedIndex = i
					Dim ifc As Core.ConnectionInterfaceControl = TryCast(TabController.SelectedTab.Tag, Core.ConnectionInterfaceControl)
					If ifc IsNot Nothing Then buildTabMenu(ifc).Show(TabController, e.Location)
					Exit For
				End If
			Next
		End Sub

		Private Function buildTabMenu(ifc As Core.ConnectionInterfaceControl) As ContextMenuStrip
			Dim menu As New ContextMenuStrip()
			menu.Items.Add("Close", Nothing, Sub() ifc.Protocol.Close(False, False, False))
			menu.Items.Add("Reconnect", Nothing, Sub() Core.Runtime.Reconnect(ifc, TryCast(ifc.Parent, Crownwood.Magic.Controls.TabPage)))
			Dim moveTo As New ToolStripMenuItem("Move to")
			For Each windowName As String In Core.Runtime.ConnectionWindowNames
				If windowName <> Text Then
					Dim target As String = windowName
					moveTo.DropDownItems.Add(target, Nothing, Sub() Core.Runtime.MoveToWindow(ifc, target))
				End If
			Next
			menu.Items.Add(moveTo)
			menu.Items.Add(If(ifc.DetachedPuttyHandle = 0, "Detach", "Reattach"), Nothing, Sub() ifc.Protocol.ToggleDetached())
			menu.Items.Add("Copy files", Nothing, Sub() Core.Runtime.CopyFiles(ifc.Info))
			Return menu
		End Function

		''' <summary>
		''' Closing the window closes its sessions.
		''' </summary>
		Private Sub Connection_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
			Try
				Core.Runtime.WindowList.Remove(Me)
				For Each page As Crownwood.Magic.Controls.TabPage In TabController.TabPages.ToList()
					Dim ifc As Core.ConnectionInterfaceControl = TryCast(page.Tag, Core.ConnectionInterfaceControl)
					If ifc IsNot Nothing AndAlso Core.Runtime.IntFaceConList.Contains(ifc) Then ifc.Protocol.Close(False, False, True)
				Next
			Catch ex As Exception
				Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
			End Try
		End Sub
	End Class
End Namespace

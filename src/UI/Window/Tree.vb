Imports WinSSHTerm.Core
Imports WinSSHTerm.Core.Runtime
Imports WinSSHTerm.Tools
Imports WeifenLuo.WinFormsUI.Docking

Namespace UI.Window
	''' <summary>
	''' The connections tree window. Its tree view (tvConnections, which is also Tree.Node.TreeView)
	''' starts with the root node; Config.Connections.Load adds the connections and containers.
	''' </summary>
	Public Class Tree

		Public Sub New(Panel As DockContent)
			WindowType = WindowsType.Tree
			DockPnl = Panel
			InitializeComponent()
			AddRootNode()
		End Sub

		''' <summary>
		''' The root node (node type 1, tagged with a RootInfo) goes first into the tree.
		''' </summary>
		Private Sub AddRootNode()
			Try
				Dim rootNode As TreeNode = Global.WinSSHTerm.Tree.Node.AddNode(1)
				rootNode.Tag = New RootInfo With {.TreeNode = rootNode}
				tvConnections.Nodes.Add(rootNode)
			Catch ex As Exception
				MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strTheError & ex.Message, True)
			End Try
		End Sub

		''' <summary>
		''' Called after a load has filled the tree: the first node (the root) is selected and
		''' expanded, and the tree is redrawn.
		''' </summary>
		Public Sub InitialRefresh()
			Try
				If tvConnections.Nodes.Count > 0 Then
					tvConnections.SelectedNode = tvConnections.Nodes(0)
					tvConnections.Nodes(0).Expand()
				End If
				tvConnections.Refresh()
			Catch ex As Exception
				MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strTheError & ex.Message, True)
			End Try
		End Sub

		''' <summary>
		''' Where a new node goes: into the selected folder, beside the selected connection (into
		''' its folder), else at the top level (Nothing).
		''' </summary>
		Private Function TargetParentNode() As TreeNode
			Dim sel As TreeNode = tvConnections.SelectedNode
			Select Case Global.WinSSHTerm.Tree.Node.GetNodeType(sel)
				Case 2
					Return sel
				Case 3
					If Global.WinSSHTerm.Tree.Node.GetNodeType(sel.Parent) = 2 Then Return sel.Parent
			End Select
			Return Nothing
		End Function

		''' <summary>
		''' Puts a new node into the target folder (or at the top level, where Save reads), and
		''' selects it.
		''' </summary>
		Private Sub InsertNode(tn As TreeNode, parentNode As TreeNode)
			If parentNode Is Nothing Then
				tvConnections.Nodes.Add(tn)
			Else
				parentNode.Nodes.Add(tn)
				parentNode.Expand()
			End If
			tvConnections.SelectedNode = tn
		End Sub

		''' <summary>
		''' The tree's New connection: tree node, back-link, parent folder and ConnectionList.
		''' </summary>
		Public Sub AddNewConnection(conInfo As ConnectionInfo)
			Try
				Dim parentNode As TreeNode = TargetParentNode()
				Dim tn As TreeNode = Global.WinSSHTerm.Tree.Node.AddNode(3, conInfo.Name, conInfo.IsSharedConnection)
				tn.Tag = conInfo
				conInfo.TreeNode = tn
				conInfo.Parent = If(parentNode Is Nothing, Nothing, CType(parentNode.Tag, ContainerInfo))
				Runtime.ConnectionList.Add(conInfo)
				InsertNode(tn, parentNode)
			Catch ex As Exception
				MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strTheError & ex.Message, True)
			End Try
		End Sub

		''' <summary>
		''' Adds a folder: a ContainerInfo whose own ConnectionInfo (the folder's settings) has the
		''' folder as Parent, as Load builds them.
		''' </summary>
		Public Sub AddFolder()
			Try
				Dim parentNode As TreeNode = TargetParentNode()
				Dim tn As TreeNode = Global.WinSSHTerm.Tree.Node.AddNode(2)
				Dim contInfo As New ContainerInfo With {.Name = tn.Text, .TreeNode = tn}
				If parentNode IsNot Nothing Then contInfo.Parent = CType(parentNode.Tag, ContainerInfo)
				contInfo.ConnectionInfo = New ConnectionInfo(contInfo) With {.Name = tn.Text}
				tn.Tag = contInfo
				Runtime.ContainerList.Add(contInfo)
				InsertNode(tn, parentNode)
			Catch ex As Exception
				MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strTheError & ex.Message, True)
			End Try
		End Sub

		''' <summary>
		''' The selected node goes to the config panel: a connection or the root as it is, a folder
		''' through its own ConnectionInfo (the config panel shows the folder from it).
		''' </summary>
		Private Sub tvConnections_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvConnections.AfterSelect
			Try
				Dim configWindow As UI.Window.Config = TryCast(Windows.configPanel, UI.Window.Config)
				If configWindow Is Nothing OrElse e.Node Is Nothing Then Return
				Dim contInfo As ContainerInfo = TryCast(e.Node.Tag, ContainerInfo)
				If contInfo IsNot Nothing Then
					configWindow.SetPropertyGridObject(contInfo.ConnectionInfo)
				Else
					configWindow.SetPropertyGridObject(e.Node.Tag)
				End If
			Catch ex As Exception
				MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strTheError & ex.Message, True)
			End Try
		End Sub

		''' <summary>
		''' A right click selects the node first, so the menu works on the node under the mouse.
		''' </summary>
		Private Sub tvConnections_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tvConnections.NodeMouseClick
			If e.Button = MouseButtons.Right Then tvConnections.SelectedNode = e.Node
		End Sub

		''' <summary>
		''' An empty name is not taken: the node keeps its label.
		''' </summary>
		Private Sub tvConnections_AfterLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles tvConnections.AfterLabelEdit
			Try
				If e.Label IsNot Nothing AndAlso e.Label.Length = 0 Then e.CancelEdit = True
				Global.WinSSHTerm.Tree.Node.FinishRenameSelectedNode(e.Label)
			Catch ex As Exception
				MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strTheError & ex.Message, True)
			Finally
				tvConnections.LabelEdit = False
			End Try
		End Sub

		Private Sub tvConnections_KeyDown(sender As Object, e As KeyEventArgs) Handles tvConnections.KeyDown
			If e.KeyCode = Keys.Delete Then
				Global.WinSSHTerm.Tree.Node.DeleteSelectedNode()
				e.Handled = True
			End If
		End Sub

		Private Sub cMenTreeNewFolder_Click(sender As Object, e As EventArgs) Handles cMenTreeNewFolder.Click
			AddFolder()
			Global.WinSSHTerm.Tree.Node.StartRenameSelectedNode()
		End Sub

		Private Sub cMenTreeNewConnection_Click(sender As Object, e As EventArgs) Handles cMenTreeNewConnection.Click
			AddNewConnection(New ConnectionInfo())
			Global.WinSSHTerm.Tree.Node.StartRenameSelectedNode()
		End Sub

		Private Sub cMenTreeRename_Click(sender As Object, e As EventArgs) Handles cMenTreeRename.Click
			Global.WinSSHTerm.Tree.Node.StartRenameSelectedNode()
		End Sub

		Private Sub cMenTreeDuplicate_Click(sender As Object, e As EventArgs) Handles cMenTreeDuplicate.Click
			Global.WinSSHTerm.Tree.Node.CloneNode(tvConnections.SelectedNode)
		End Sub

		Private Sub cMenTreeDelete_Click(sender As Object, e As EventArgs) Handles cMenTreeDelete.Click
			Global.WinSSHTerm.Tree.Node.DeleteSelectedNode()
		End Sub

		Private Sub cMenTreeMoveUp_Click(sender As Object, e As EventArgs) Handles cMenTreeMoveUp.Click
			Global.WinSSHTerm.Tree.Node.MoveNodeUp()
		End Sub

		Private Sub cMenTreeMoveDown_Click(sender As Object, e As EventArgs) Handles cMenTreeMoveDown.Click
			Global.WinSSHTerm.Tree.Node.MoveNodeDown()
		End Sub

		Private Sub cMenTreeExpandAll_Click(sender As Object, e As EventArgs) Handles cMenTreeExpandAll.Click
			Global.WinSSHTerm.Tree.Node.ExpandAllNodes()
		End Sub

		Private Sub cMenTreeCollapseAll_Click(sender As Object, e As EventArgs) Handles cMenTreeCollapseAll.Click
			Global.WinSSHTerm.Tree.Node.CollapseAllNodes()
		End Sub

		''' <summary>
		''' A double-click on a connection opens it (in the focused connection's window).
		''' </summary>
		Private Sub tvConnections_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tvConnections.NodeMouseDoubleClick
			Dim conInfo As ConnectionInfo = TryCast(e.Node.Tag, ConnectionInfo)
			If conInfo IsNot Nothing AndAlso Not conInfo.IsContainer Then
				Runtime.OpenConnection(conInfo, Nothing, True, String.Empty, Nothing)
			End If
		End Sub
	End Class
End Namespace

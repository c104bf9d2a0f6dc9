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
		''' Adds an ad-hoc connection (QuickConnect) to the tree: issue 5.
		''' </summary>
		Public Sub AddConnection(conInfo As ConnectionInfo)
			Throw New NotImplementedException()
		End Sub
	End Class
End Namespace

Imports WinSSHTerm.Core

Namespace UI.Window
	''' <summary>
	''' The connections tree's part in opening connections: quick connect's Persist adds its
	''' connection to the tree.
	''' </summary>
	Partial Class Tree

		''' <summary>
		''' Adds a copy of an ad-hoc connection (quick connect) to the tree, at the top level beside
		''' the root node like the loaded connections, and to the connection list, and selects it. The copy keeps later edits in the quick
		''' connect window out of the tree.
		''' </summary>
		Public Sub AddConnection(conInfo As ConnectionInfo)
			Try
				Dim newConInfo As ConnectionInfo = conInfo.Copy()
				newConInfo.Parent = Nothing
				Dim newTreeNode As New TreeNode(newConInfo.Name) With {.Tag = newConInfo, .ImageIndex = 3, .SelectedImageIndex = 3}
				newConInfo.TreeNode = newTreeNode
				Runtime.ConnectionList.Add(newConInfo)
				tvConnections.Nodes.Add(newTreeNode)
				tvConnections.SelectedNode = newTreeNode
			Catch ex As Exception
				Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
			End Try
		End Sub
	End Class
End Namespace

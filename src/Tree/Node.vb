' Static helpers for the connection tree, used in place of an instance. GetNodeType sorts node
' tags into codes 0 to 3, and the create, clone, find, delete, rename and reorder helpers branch
' on those codes. The shared TreeView reference must be set before any tree-wide member runs.
' SelectedNode reads the control's current selection, but a write is passed to the UI thread.
' Moves swap in cloned nodes and then relink the info objects to them. Many methods catch
' exceptions and report them through MessageCollector instead of throwing.
Imports WinSSHTerm.Core
Imports WinSSHTerm.Core.Runtime
Imports WinSSHTerm.Tools

Namespace Tree
	Public Class Node
		''' <summary>
		''' It takes no parameters, so SelectedNodeTH reads the pending node from _tnSelectedNode
		''' rather than from an argument.
		''' </summary>
		Private Delegate Sub SelectedNodeDelegate()

		''' <summary>
		''' Set this through TreeView before SelectedNode or the other tree-wide helpers are used,
		''' because they dereference it directly.
		''' </summary>
		Private Shared _tvMainTree As MyTreeView
		Private Shared _tnSelectedNode As TreeNode

		Public Shared Property TreeView() As MyTreeView
			Get
				Return _tvMainTree
			End Get
			Set(value As MyTreeView)
				_tvMainTree = value
			End Set
		End Property

		''' <summary>
		''' A read returns the control's live selection. A write is stored in _tnSelectedNode and
		''' applied by SelectedNodeTH on the thread that owns the tree.
		''' </summary>
		Public Shared Property SelectedNode() As TreeNode
			Get
				Return _tvMainTree.SelectedNode
			End Get
			Set(value As TreeNode)
				_tnSelectedNode = value
				SelectedNodeTH()
			End Set
		End Property

		Private Shared Sub SelectedNodeTH()
			' Off the UI thread, this method re-enters itself through Invoke, which blocks until
			' the UI thread has applied the stored node.
			If _tvMainTree.InvokeRequired Then
				Dim selectDelegate As New SelectedNodeDelegate(AddressOf SelectedNodeTH)
				_tvMainTree.Invoke(selectDelegate)
			Else
				_tvMainTree.SelectedNode = _tnSelectedNode
			End If
		End Sub

		''' <summary>
		''' Codes: 0 for no node, no tag or an unknown tag, 1 for root, 2 for container and 3 for
		''' connection. The checks run in this order, so a tag that matches several types gets the
		''' first code.
		''' </summary>
		Public Shared Function GetNodeType(treeNode As TreeNode) As Integer
			Try
				If treeNode Is Nothing Then
					Return 0
				End If

				If treeNode.Tag Is Nothing Then
					Return 0
				End If

				If TypeOf treeNode.Tag Is RootInfo Then
					Return 1
				End If

				If TypeOf treeNode.Tag Is ContainerInfo Then
					Return 2
				End If

				If TypeOf treeNode.Tag Is ConnectionInfo Then
					Return 3
				End If
			Catch ex As Exception
				MessageCollector.AddMessage(MsgClass.ErrorMsg, abx.adn.KZ() & ex.Message, True)
			End Try

			Return 0
		End Function

		''' <summary>
		''' Maps a type text to the codes of GetNodeType. The input is lowercased before matching,
		''' and any text that does not match gives 0.
		''' </summary>
		Public Shared Function GetNodeTypeFromString(str As String) As Integer
			Try
				Select Case LCase(str)
					Case abx.adn.Kz()
						Return 1
					Case abx.adn.kA()
						Return 2
					Case abx.adn.ka()
						Return 3
				End Select
			Catch ex As Exception
				MessageCollector.AddMessage(MsgClass.ErrorMsg, abx.adn.kB() & ex.Message, True)
			End Try


			Return 0
		End Function

		''' <summary>
		''' The inverse of GetNodeTypeFromString: the type text written for the codes 1 to 3. Any
		''' other code gives an empty text.
		''' </summary>
		Public Shared Function GetNodeTypeString(nodeType As Integer) As String
			Try
				Select Case nodeType
					Case 1
						Return abx.adn.Kz()
					Case 2
						Return abx.adn.kA()
					Case 3
						Return abx.adn.ka()
				End Select
			Catch ex As Exception
				MessageCollector.AddMessage(MsgClass.ErrorMsg, abx.adn.kB() & ex.Message, True)
			End Try

			Return String.Empty
		End Function

		''' <summary>
		''' Searches depth-first for connection nodes whose Name or CustomId contains searchFor,
		''' ignoring case. A node is added only once, even when both fields match, and containers
		''' and the root are descended into but never added. The limit is checked on entry to each
		''' call, so with a limit of 2 nothing is added after the second hit, and a limit of 0 adds
		''' nothing. An empty searchFor matches every connection, because InStr returns 1 for an
		''' empty search string.
		''' </summary>
		Public Shared Sub Find(treeNode As TreeNode, searchFor As String, ByRef resultList As List(Of TreeNode), limitResultCount As Integer)
			Try
				If resultList.Count >= limitResultCount Then
					Return
				End If

				Dim conI As ConnectionInfo = Nothing

				If GetNodeType(treeNode) = 3 Then
					conI = CType(treeNode.Tag, ConnectionInfo)

					If conI IsNot Nothing Then
						If InStr(LCase(conI.Name), LCase(searchFor)) > 0 Then
							resultList.Add(treeNode)
						ElseIf InStr(LCase(conI.CustomId), LCase(searchFor)) > 0 Then
							resultList.Add(treeNode)
						End If
					End If
				Else
					For Each childNode As TreeNode In treeNode.Nodes
						Find(childNode, searchFor, resultList, limitResultCount)
					Next
				End If
			Catch ex As Exception
				MessageCollector.AddMessage(MsgClass.ErrorMsg, abx.adn.kb() & ex.Message, True)
			End Try
		End Sub

		''' <summary>
		''' Searches in pre-order for the node whose Tag is the very same object as conInfo
		''' (reference identity, not equality). It returns the first hit, or Nothing.
		''' </summary>
		Public Shared Function Find(treeNode As TreeNode, conInfo As ConnectionInfo) As TreeNode
			Try
				If treeNode.Tag Is conInfo Then
					Return treeNode
				End If

				For Each dtmpNode As TreeNode In treeNode.Nodes
					Dim foundNode As TreeNode = Find(dtmpNode, conInfo)

					If foundNode IsNot Nothing Then
						Return foundNode
					End If
				Next
			Catch ex As Exception
				MessageCollector.AddMessage(MsgClass.ErrorMsg, abx.adn.kb() & ex.Message, True)
			End Try

			Return Nothing
		End Function

		''' <summary>
		''' Returns False only when the node has no children. Every other case, including a caught
		''' exception, falls through to True.
		''' </summary>
		Public Shared Function IsEmpty(treeNode As TreeNode) As Boolean
			Try
				If treeNode.Nodes.Count <= 0 Then
					Return False
				End If
			Catch ex As Exception
				MessageCollector.AddMessage(MsgClass.ErrorMsg, abx.adn.kC() & ex.Message, True)
			End Try

			Return True
		End Function

		''' <summary>
		''' Builds a detached node with no tag. Only codes 2 and 3 get a default name and an image
		''' index; shared nodes use 4 and 6 instead of 1 and 3. A non-empty name overrides the
		''' default, and Text mirrors Name. The caller must set Tag and insert the node.
		''' </summary>
		Public Shared Function AddNode(nodeType As Integer, Optional name As String = Nothing, Optional isShared As Boolean = False) As TreeNode
			Try
				Dim tnInfo As New TreeNode
				Dim nameStr As String = abx.adn.Ck()

				If isShared Then
					Select Case nodeType
						Case 2
							nameStr = abx.adn.kc()
							tnInfo.ImageIndex = 4
							tnInfo.SelectedImageIndex = 4
						Case 3
							nameStr = abx.adn.eS()
							tnInfo.ImageIndex = 6
							tnInfo.SelectedImageIndex = 6
					End Select
				Else
					Select Case nodeType
						Case 2
							nameStr = abx.adn.kc()
							tnInfo.ImageIndex = 1
							tnInfo.SelectedImageIndex = 1
						Case 3
							nameStr = abx.adn.eS()
							tnInfo.ImageIndex = 3
							tnInfo.SelectedImageIndex = 3
					End Select
				End If

				If Not String.IsNullOrEmpty(name) Then
					tnInfo.Name = name
				Else
					tnInfo.Name = nameStr
				End If

				tnInfo.Text = tnInfo.Name

				Return tnInfo
			Catch ex As Exception
				MessageCollector.AddMessage(MsgClass.ErrorMsg, abx.adn.kD() & ex.Message, True)
			End Try

			Return Nothing
		End Function

		Public Shared Sub CloneNode(oldTreeNode As TreeNode, Optional parentNode As TreeNode = Nothing, Optional cloneToLocalCon As Boolean = False)
			Try
				If GetNodeType(oldTreeNode) = 3 Then
					Dim oldConI As ConnectionInfo = CType(oldTreeNode.Tag, ConnectionInfo)
					Dim conI As ConnectionInfo = oldConI.Copy

					If cloneToLocalCon Then
						conI.IsSharedConnection = False
					End If

					' The copy gets its own empty dictionary, so tool return values from the
					' original do not show up in the clone.
					conI.LaunchToolRetVarsDict = New Dictionary(Of String, String)

					' The copy is registered in the global ConnectionList before it is placed in
					' the tree.
					Core.Runtime.ConnectionList.Add(conI)

					Dim tnInfo As New TreeNode(conI.Name)
					tnInfo.Tag = conI

					' These are the same image indices AddNode uses for connections: 6 for shared,
					' 3 for local.
					If conI.IsSharedConnection Then
						tnInfo.ImageIndex = 6
						tnInfo.SelectedImageIndex = 6
					Else
						tnInfo.ImageIndex = 3
						tnInfo.SelectedImageIndex = 3
					End If

					' This is the back-link from the info object to its node, the same link
					' RelinkTreeNodes restores after a move.
					conI.TreeNode = tnInfo

					' With no explicit parent, a plain clone lands beside the original, while a
					' clone made local goes to the top level.
					If Not cloneToLocalCon And parentNode Is Nothing And oldTreeNode IsNot Nothing Then
						parentNode = oldTreeNode.Parent
					End If

					' At top level, the clone goes directly after the original if the original is
					' itself top level; otherwise it is appended at the end. Under a parent, it
					' goes directly after the original when that parent is the original's parent,
					' so an original at index 2 gives insertion at 3; otherwise it is appended.
					If parentNode Is Nothing Then
						Windows.treeForm.tvConnections.Nodes.Insert(If(oldTreeNode.Parent Is Nothing, oldTreeNode.Index + 1, Windows.treeForm.tvConnections.Nodes.Count), tnInfo)
					Else
						Dim conI2 As ContainerInfo = TryCast(parentNode.Tag, ContainerInfo)

						If conI2 IsNot Nothing Then
							conI.Parent = conI2
						End If

						parentNode.Nodes.Insert(If(parentNode Is oldTreeNode.Parent, oldTreeNode.Index + 1, parentNode.Nodes.Count), tnInfo)
					End If

					' Sets the control's selection directly rather than through the SelectedNode
					' property, so no thread marshalling happens here.
					TreeView.SelectedNode = tnInfo
				End If
			Catch ex As Exception
				' Failures are reported as a warning rather than as an error.
				MessageCollector.AddMessage(MsgClass.WarningMsg, String.Format(abx.adn.kd(), ex.Message), False)
			End Try
		End Sub

		Public Shared Sub SetNodeImage(treeNode As TreeNode, Img As Integer)
			SetNodeImageTH(treeNode, Img)
		End Sub

		Private Delegate Sub SetNodeImageDelegate(ByVal node As TreeNode, ByVal img As Integer)

		''' <summary>
		''' Nodes not attached to a tree are ignored. Off the UI thread, the call re-enters itself
		''' through Invoke with the same arguments. On the UI thread, both image indices are set so
		''' the icon does not change when the node is selected.
		''' </summary>
		Private Shared Sub SetNodeImageTH(ByVal node As TreeNode, ByVal img As Integer)
			' InvokeRequired required compares the thread ID of the
			' calling thread to the thread ID of the creating thread.
			' If these threads are different, it returns true.
			If node IsNot Nothing AndAlso node.TreeView IsNot Nothing Then
				If node.TreeView.InvokeRequired Then
					Dim imageDelegate As New SetNodeImageDelegate(AddressOf SetNodeImageTH)
					Dim args() As Object = {node, img}
					node.TreeView.Invoke(imageDelegate, args)
				Else
					node.ImageIndex = img
					node.SelectedImageIndex = img
				End If
			End If
		End Sub

		''' <summary>
		''' Root nodes are only warned about, never removed. Containers and connections are removed
		''' only after the user answers Yes, and containers get one of two prompts depending on
		''' IsEmpty. Removal only detaches the tree node; ConnectionList is not touched here.
		''' </summary>
		Public Shared Sub DeleteSelectedNode()
			Try
				If SelectedNode Is Nothing Then
					Return
				End If

				Select Case GetNodeType(SelectedNode)
					Case 1
						MessageCollector.AddMessage(MsgClass.WarningMsg, abx.adn.kE(), False)
					Case 2
						If Not IsEmpty(SelectedNode) Then

							If MsgBox(String.Format(abx.adn.ke(), SelectedNode.Text), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
								SelectedNode.Remove()
							End If
						Else
							If MsgBox(String.Format(abx.adn.kF(), SelectedNode.Text), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
								SelectedNode.Remove()
							End If
						End If
					Case 3
						If MsgBox(String.Format(abx.adn.kf(), SelectedNode.Text), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
							SelectedNode.Remove()
						End If
					Case Else
						MessageCollector.AddMessage(MsgClass.WarningMsg, abx.adn.kG(), False)
				End Select
			Catch ex As Exception
				MessageCollector.AddMessage(MsgClass.ErrorMsg, abx.adn.kg() & ex.Message, True)
			End Try
		End Sub

		''' <summary>
		''' Label editing is switched on for the whole tree before BeginEdit, and any exception is
		''' swallowed without a message.
		''' </summary>
		Public Shared Sub StartRenameSelectedNode()

			Try
				If SelectedNode Is Nothing Then
					Return
				End If

				TreeView.LabelEdit = True
				SelectedNode.BeginEdit()

			Catch ex As Exception
			End Try
		End Sub

		''' <summary>
		''' Writes the new name into the tag's property named by abx.adn.CN() through late binding.
		''' A Nothing or empty name is ignored, and the node's Text is not changed here.
		''' </summary>
		Public Shared Sub FinishRenameSelectedNode(newName As String)
			If newName IsNot Nothing AndAlso newName.Length > 0 Then
				CallByName(SelectedNode.Tag, abx.adn.CN(), CallType.Let, newName)
			End If
		End Sub

		''' <summary>
		''' Moves a node by inserting a clone one place earlier, removing the original and selecting
		''' the clone. For example, at index 3 the clone goes in at 2, the original shifts to 4 and
		''' is then removed. Sorting is turned off so the chosen position holds.
		''' </summary>
		Public Shared Sub MoveNodeUp()
			Try
				If SelectedNode Is Nothing Then
					Return
				End If

				If SelectedNode.PrevNode Is Nothing Then
					Return
				End If

				If SelectedNode.Parent IsNot Nothing Then
					TreeView.BeginUpdate()
					TreeView.Sorted = False

					Dim clonedNode As TreeNode = CType(SelectedNode.Clone, TreeNode)
					SelectedNode.Parent.Nodes.Insert(SelectedNode.Index - 1, clonedNode)
					SelectedNode.Remove()
					SelectedNode = clonedNode
					RelinkTreeNodes(clonedNode)

					TreeView.EndUpdate()
				Else
					Dim clonedNode As TreeNode = CType(SelectedNode.Clone, TreeNode)

					' A top-level node moves only from index 2 upward, so the node at index 1
					' never moves above the one at index 0.
					If SelectedNode.Index > 1 Then
						TreeView.BeginUpdate()
						TreeView.Sorted = False

						Windows.treeForm.tvConnections.Nodes.Insert(SelectedNode.Index - 1, clonedNode)
						SelectedNode.Remove()
						SelectedNode = clonedNode
						RelinkTreeNodes(clonedNode)

						TreeView.EndUpdate()
					End If
				End If
			Catch ex As Exception
				MessageCollector.AddMessage(MsgClass.ErrorMsg, abx.adn.kH() & ex.Message, True)
			End Try
		End Sub

		''' <summary>
		''' The clone is inserted two places on because the original still holds its slot. With the
		''' node at 3 and a sibling at 4, inserting at 5 puts the clone after that sibling, and
		''' removing the original leaves the clone at 4.
		''' </summary>
		Public Shared Sub MoveNodeDown()
			Try
				If SelectedNode Is Nothing Then
					Return
				End If

				If SelectedNode.NextNode Is Nothing Then
					Return
				End If

				If SelectedNode.Parent IsNot Nothing Then
					TreeView.BeginUpdate()
					TreeView.Sorted = False

					Dim clonedNode As TreeNode = CType(SelectedNode.Clone, TreeNode)
					SelectedNode.Parent.Nodes.Insert(SelectedNode.Index + 2, clonedNode)
					SelectedNode.Remove()
					SelectedNode = clonedNode
					RelinkTreeNodes(clonedNode)

					TreeView.EndUpdate()
				Else
					Dim clonedNode As TreeNode = CType(SelectedNode.Clone, TreeNode)

					TreeView.BeginUpdate()
					TreeView.Sorted = False

					Windows.treeForm.tvConnections.Nodes.Insert(SelectedNode.Index + 2, clonedNode)
					SelectedNode.Remove()
					SelectedNode = clonedNode
					RelinkTreeNodes(clonedNode)

					TreeView.EndUpdate()
				End If
			Catch ex As Exception
				MessageCollector.AddMessage(MsgClass.ErrorMsg, abx.adn.kh() & ex.Message, True)
			End Try
		End Sub

		''' <summary>
		''' A moved node is a clone: its tags (and those of its subtree) point back at it, so Save
		''' and SetNodeImage reach the node in the tree, not the removed original.
		''' </summary>
		Private Shared Sub RelinkTreeNodes(tn As TreeNode)
			If TypeOf tn.Tag Is ConnectionInfo Then CType(tn.Tag, ConnectionInfo).TreeNode = tn
			If TypeOf tn.Tag Is ContainerInfo Then CType(tn.Tag, ContainerInfo).TreeNode = tn
			For Each child As TreeNode In tn.Nodes
				RelinkTreeNodes(child)
			Next
		End Sub

		Public Shared Sub ExpandAllNodes()
			' BeginUpdate and EndUpdate suppress repainting while nodes change state, so the tree
			' redraws once.
			TreeView.BeginUpdate()
			TreeView.ExpandAll()
			TreeView.EndUpdate()
		End Sub

		Public Shared Sub CollapseAllNodes()
			TreeView.BeginUpdate()

			For Each rootNode As TreeNode In TreeView.Nodes
				' Collapse(False) also collapses every descendant, so the whole tree ends up
				' collapsed, not just the top level.
				rootNode.Collapse(False)
			Next

			TreeView.EndUpdate()
		End Sub
	End Class
End Namespace

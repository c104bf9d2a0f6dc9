Imports WinSSHTerm.Core
Imports WinSSHTerm.Core.Runtime
Imports WeifenLuo.WinFormsUI.Docking

Namespace UI.Window
	Partial Class Tree
		Inherits Base

		Private components As System.ComponentModel.IContainer

		Friend WithEvents tvConnections As MyTreeView
		Friend WithEvents cMenTree As System.Windows.Forms.ContextMenuStrip
		Friend WithEvents cMenTreeNewFolder As System.Windows.Forms.ToolStripMenuItem
		Friend WithEvents cMenTreeNewConnection As System.Windows.Forms.ToolStripMenuItem
		Friend WithEvents cMenTreeRename As System.Windows.Forms.ToolStripMenuItem
		Friend WithEvents cMenTreeDuplicate As System.Windows.Forms.ToolStripMenuItem
		Friend WithEvents cMenTreeDelete As System.Windows.Forms.ToolStripMenuItem
		Friend WithEvents cMenTreeMoveUp As System.Windows.Forms.ToolStripMenuItem
		Friend WithEvents cMenTreeMoveDown As System.Windows.Forms.ToolStripMenuItem
		Friend WithEvents cMenTreeExpandAll As System.Windows.Forms.ToolStripMenuItem
		Friend WithEvents cMenTreeCollapseAll As System.Windows.Forms.ToolStripMenuItem

		Private Sub InitializeComponent()
			Me.components = New System.ComponentModel.Container()
			Me.tvConnections = New MyTreeView()
			Me.cMenTree = New System.Windows.Forms.ContextMenuStrip(Me.components)
			Me.cMenTreeNewFolder = New System.Windows.Forms.ToolStripMenuItem()
			Me.cMenTreeNewConnection = New System.Windows.Forms.ToolStripMenuItem()
			Me.cMenTreeRename = New System.Windows.Forms.ToolStripMenuItem()
			Me.cMenTreeDuplicate = New System.Windows.Forms.ToolStripMenuItem()
			Me.cMenTreeDelete = New System.Windows.Forms.ToolStripMenuItem()
			Me.cMenTreeMoveUp = New System.Windows.Forms.ToolStripMenuItem()
			Me.cMenTreeMoveDown = New System.Windows.Forms.ToolStripMenuItem()
			Me.cMenTreeExpandAll = New System.Windows.Forms.ToolStripMenuItem()
			Me.cMenTreeCollapseAll = New System.Windows.Forms.ToolStripMenuItem()
			Me.cMenTree.SuspendLayout()
			Me.SuspendLayout()

			'
			' tvConnections
			'
			Me.tvConnections.Dock = System.Windows.Forms.DockStyle.Fill
			Me.tvConnections.HideSelection = False
			Me.tvConnections.Location = New System.Drawing.Point(0, 0)
			Me.tvConnections.Size = New System.Drawing.Size(226, 530)
			Me.tvConnections.TabIndex = 0
			Me.tvConnections.ContextMenuStrip = Me.cMenTree
			'
			' cMenTree
			'
			Me.cMenTree.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cMenTreeNewFolder, Me.cMenTreeNewConnection, Me.cMenTreeRename, Me.cMenTreeDuplicate, Me.cMenTreeDelete, Me.cMenTreeMoveUp, Me.cMenTreeMoveDown, Me.cMenTreeExpandAll, Me.cMenTreeCollapseAll})
			Me.cMenTree.Name = "cMenTree"
			Me.cMenTreeNewFolder.Name = "cMenTreeNewFolder"
			Me.cMenTreeNewFolder.Text = Language.strTreeNewFolder
			Me.cMenTreeNewConnection.Name = "cMenTreeNewConnection"
			Me.cMenTreeNewConnection.Text = Language.strTreeNewConnection
			Me.cMenTreeRename.Name = "cMenTreeRename"
			Me.cMenTreeRename.Text = Language.strTreeRename
			Me.cMenTreeRename.ShortcutKeys = System.Windows.Forms.Keys.F2
			Me.cMenTreeDuplicate.Name = "cMenTreeDuplicate"
			Me.cMenTreeDuplicate.Text = Language.strTreeDuplicate
			Me.cMenTreeDelete.Name = "cMenTreeDelete"
			Me.cMenTreeDelete.Text = Language.strTreeDelete
			Me.cMenTreeMoveUp.Name = "cMenTreeMoveUp"
			Me.cMenTreeMoveUp.Text = Language.strTreeMoveUp
			Me.cMenTreeMoveDown.Name = "cMenTreeMoveDown"
			Me.cMenTreeMoveDown.Text = Language.strTreeMoveDown
			Me.cMenTreeExpandAll.Name = "cMenTreeExpandAll"
			Me.cMenTreeExpandAll.Text = Language.strTreeExpandAll
			Me.cMenTreeCollapseAll.Name = "cMenTreeCollapseAll"
			Me.cMenTreeCollapseAll.Text = Language.strTreeCollapseAll

			'
			' Tree
			'
			Me.ClientSize = New System.Drawing.Size(226, 530)
			Me.Controls.Add(Me.tvConnections)
			Me.HideOnClose = True
			Me.cMenTree.ResumeLayout(False)
			Me.ResumeLayout(False)

		End Sub
	End Class
End Namespace

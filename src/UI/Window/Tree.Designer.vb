Imports WinSSHTerm.Core
Imports WinSSHTerm.Core.Runtime
Imports WeifenLuo.WinFormsUI.Docking

Namespace UI.Window
	Partial Class Tree
		Inherits Base

		Private components As System.ComponentModel.IContainer

		Friend WithEvents tvConnections As MyTreeView

		Private Sub InitializeComponent()
			Me.tvConnections = New MyTreeView()
			Me.SuspendLayout()

			'
			' tvConnections
			'
			Me.tvConnections.Dock = System.Windows.Forms.DockStyle.Fill
			Me.tvConnections.HideSelection = False
			Me.tvConnections.Location = New System.Drawing.Point(0, 0)
			Me.tvConnections.Size = New System.Drawing.Size(226, 530)
			Me.tvConnections.TabIndex = 0

			'
			' Tree
			'
			Me.ClientSize = New System.Drawing.Size(226, 530)
			Me.Controls.Add(Me.tvConnections)
			Me.HideOnClose = True
			Me.ResumeLayout(False)

		End Sub
	End Class
End Namespace

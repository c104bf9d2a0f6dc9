Imports WeifenLuo.WinFormsUI.Docking

Namespace UI.Window
	Partial Class Connection
		Inherits DockContent

		Friend WithEvents TabController As Crownwood.Magic.Controls.TabControl

		Private Sub InitializeComponent()
			Me.TabController = New Crownwood.Magic.Controls.TabControl()
			Me.SuspendLayout()

			'
			' TabController
			'
			Me.TabController.Dock = System.Windows.Forms.DockStyle.Fill
			Me.TabController.Location = New System.Drawing.Point(0, 0)
			Me.TabController.Size = New System.Drawing.Size(284, 262)
			Me.TabController.TabIndex = 0

			'
			' Connection
			'
			Me.ClientSize = New System.Drawing.Size(284, 262)
			Me.Controls.Add(Me.TabController)
			Me.ResumeLayout(False)

		End Sub
	End Class
End Namespace

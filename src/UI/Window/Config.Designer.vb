Imports WinSSHTerm.Core
Imports WinSSHTerm.Core.Runtime
Imports WeifenLuo.WinFormsUI.Docking

Namespace UI.Window
	Partial Class Config
		Inherits Base

		Private components As System.ComponentModel.IContainer

		Friend WithEvents pGrid As ExPropertyGrid

		Private Sub InitializeComponent()
			Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(Config))
			Me.pGrid = New ExPropertyGrid()
			Me.SuspendLayout()

			'
			' pGrid
			'
			Me.pGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me.pGrid.HelpVisible = False
			Me.pGrid.Location = New System.Drawing.Point(0, 0)
			Me.pGrid.Name = abx.adn.aAr()
			Me.pGrid.PropertySort = System.Windows.Forms.PropertySort.Categorized
			Me.pGrid.Size = New System.Drawing.Size(226, 530)
			Me.pGrid.TabIndex = 0
			Me.pGrid.ToolbarVisible = False
			Me.pGrid.UseCompatibleTextRendering = True
			Me.pGrid.LineColor = SystemColors.InactiveBorder

			'
			' Config
			'
			Me.ClientSize = New System.Drawing.Size(226, 530)
			Me.Controls.Add(Me.pGrid)
			Me.HideOnClose = True
			Me.Icon = My.Resources.Config
			Me.Name = abx.adn.YK()
			Me.TabText = abx.adn.YK()
			Me.Text = abx.adn.aAS()
			Me.ResumeLayout(False)

		End Sub
	End Class
End Namespace

Imports WinSSHTerm.Core
Imports WinSSHTerm.Core.Runtime
Imports WeifenLuo.WinFormsUI.Docking

Namespace UI.Window
	Partial Class Empty
		Inherits Base

		Private Sub InitializeComponent()
			Me.SuspendLayout()

			'
			' Empty
			'
			Me.BackColor = Color.FromArgb(CType(CType(73, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(86, Byte), Integer))
			Me.ClientSize = New Size(284, 262)
			Me.Font = New Font(CStr(abx.adn.Lp()), 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
			Me.Name = abx.adn.aAt()

			Me.ResumeLayout(False)

		End Sub
	End Class
End Namespace

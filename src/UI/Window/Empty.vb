' Empty dock window whose constructor records its type and panel, then sets the caption and tab
' text from abx.adn.aAU(), whatever FormText is passed.
Imports WinSSHTerm.Core
Imports WinSSHTerm.Core.Runtime
Imports WeifenLuo.WinFormsUI.Docking

Namespace UI.Window
	Public Class Empty

		Public Sub New(Panel As DockContent, Optional FormText As String = "")
			FormText = abx.adn.aAU()
			WindowType = WindowsType.EmptyHelp
			DockPnl = Panel
			InitializeComponent()
			Me.Text = FormText
			Me.TabText = FormText
		End Sub
	End Class
End Namespace

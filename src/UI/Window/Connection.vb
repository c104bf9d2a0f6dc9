Imports WeifenLuo.WinFormsUI.Docking

Namespace UI.Window
	''' <summary>
	''' A dock window holding the tabs of the open sessions, one TabPage per
	''' ConnectionInterfaceControl (the page's Tag). Its Text is the window name, which callers
	''' compare to find the window (see Core.Runtime.WindowList).
	''' </summary>
	Public Class Connection

		Public Sub New()
			InitializeComponent()
		End Sub
	End Class
End Namespace

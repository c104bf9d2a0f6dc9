Partial Class _MainForm
    Inherits BaseForm

    Friend WithEvents DockPanel As WeifenLuo.WinFormsUI.Docking.DockPanel
    Friend WithEvents ToolStripContainer1 As ToolStripContainer
    Friend WithEvents ToolStripSeparator34 As ToolStripSeparator
    Friend WithEvents backgroundworkerJobs As System.ComponentModel.BackgroundWorker
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu2Item1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu2Item2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu2Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMenu2Item6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu2Item8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu3Item1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu3Item2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu3Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMenu3Item5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu4Item1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu5Item1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu5Item8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MyToolStrip1 As Tools.MyToolStrip
    Friend WithEvents MultiInputComboBox As MyToolStripTextBox
    Friend WithEvents btnTool29 As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepTool1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnTool30 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool31 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool32 As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuMenu5Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMenu5Item2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu4Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMenu4Item10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu4Item11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu4Item12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileItem5 As ToolStripMenuItem
    Friend WithEvents mnuFileSeparator1 As ToolStripSeparator
    Friend WithEvents mnuMenu4Item2 As ToolStripMenuItem
End Class

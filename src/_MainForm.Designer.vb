Partial Class _MainForm
    Inherits BaseForm

    Friend WithEvents pnlDock As WeifenLuo.WinFormsUI.Docking.DockPanel
    Friend WithEvents tsContainer As ToolStripContainer
    Friend WithEvents mMenSep3 As ToolStripSeparator
    Friend WithEvents backgroundworkerJobs As System.ComponentModel.BackgroundWorker
    Friend WithEvents msMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mMenFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMenFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMenFilePreferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMenFileSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mMenFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMenView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMenViewConnections As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMenViewConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mMenViewFullscreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMenViewResetLayout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMenNavigate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMenNavigateSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMenNavigateHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mMenNavigateShortCuts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMenTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMenToolsMultiInput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMenInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMenInfoWebsite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMenInfoAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMultiInput As Tools.MyToolStrip
    Friend WithEvents tbMultiInput As MyToolStripTextBox
    Friend WithEvents btnMultiInputPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnMultiInputSelectVisible As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMultiInputSelectConnected As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMultiInputSelectNone As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mMenInfoFaq As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mMenToolsReconnectAllMarked As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMenToolsCloseAllMarked As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMenToolsCloseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMenFileExportShared As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents mMenToolsClusterMode As ToolStripMenuItem
End Class

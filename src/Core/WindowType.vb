''' <summary>
''' The windows that Core.Runtime.Windows.Show opens by type. The scripts window is passed as the
''' literal 34 (_MainForm.MultiInput.vb).
''' </summary>
Public Enum WindowType
    Connection_Search = 1
    ConnectionHistory = 2
    WslStarter = 3
    MultiInputScripts = 34
End Enum

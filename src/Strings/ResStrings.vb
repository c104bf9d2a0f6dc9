''' <summary>
''' Control names and texts of the master password prompt (AskMasterPasswordAfterAppLaunch).
''' </summary>
Public NotInheritable Class ResStrings
    ''' <summary>
    ''' These Const values are built from Language members, which must therefore be constants
    ''' themselves; the compiler copies their text into each use, so changing them needs a rebuild
    ''' of every assembly using them.
    ''' </summary>
    Public Const CancelButtonText As String = Language.btnCancel
    Public Const btnCancel As String = Language.TextCancel
    Public Const masterPwHelp As String = "btnShow"
    Public Const btnShow As String = "Show"
    Public Const btnHide As String = "Hide"
    Public Const btnOk As String = "btnOk"
    Public Const btnOk1 As String = "OK"
    Public Const tbxPassword As String = "tbxPassword"
    Public Const MainForm As String = "AskMasterPasswordAfterAppLaunch"
    Public Const EnterMasterPassword As String = "Enter the master password"
End Class

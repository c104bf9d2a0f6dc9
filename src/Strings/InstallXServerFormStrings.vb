Partial Public Class InstallXServerForm
    ' texts of the X server install dialog (InstallXServerForm.vb)
    Private Const strInstallXServer As String = "The X server (VcXsrv) was not found. Import a downloaded zip file, or choose where it is installed."
    Private Const strTheVcxsrvExe As String = "VcXsrv|vcxsrv*|All files|*.*"
    Private Const strMsgExtractCompFailed As String = "The zip file could not be extracted."
End Class

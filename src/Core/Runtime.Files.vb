Imports WinSSHTerm.Tools

Namespace Core
Partial Public Class Runtime

    ''' <summary>File > Reload shared connections (issue 4).</summary>
    Public Shared Sub ReloadSharedConnections()
        Throw New NotImplementedException()
    End Sub

    ''' <summary>File > Export shared connections, plain or encrypted (issue 4).</summary>
    Public Shared Sub ExportSharedConnections()
        Throw New NotImplementedException()
    End Sub

    ''' <summary>File > Set master password (issue 4).</summary>
    Public Shared Sub SetMasterPassword()
        Throw New NotImplementedException()
    End Sub

    ''' <summary>File > Backup > Save (issue 4).</summary>
    Public Shared Sub BackupSave()
        Throw New NotImplementedException()
    End Sub

    ''' <summary>File > Backup > Restore (issue 4).</summary>
    Public Shared Sub BackupRestore()
        Throw New NotImplementedException()
    End Sub

End Class
End Namespace

Imports WinSSHTerm.Core

Namespace Tools
''' <summary>
''' WSL starter connections.
''' </summary>
Partial Public Class Misc

    ''' <summary>
    ''' True when the connection goes to the WSL starter's own server: its host is the WSL starter's
    ''' listen address and its port the WSL starter's port (an empty port counts as that port). With
    ''' showMessage, such a connection is noted in the messages.
    ''' </summary>
    Public Shared Function checkIfIsWslConnection(conInfo As ConnectionInfo, showMessage As Boolean) As Boolean
        Try
            If conInfo Is Nothing OrElse String.IsNullOrWhiteSpace(conInfo.Hostname) Then Return False
            Dim port As String = If(String.IsNullOrWhiteSpace(conInfo.Port), My.Settings.WslStarterPort, conInfo.Port).Trim()
            Dim isWsl As Boolean = String.Equals(conInfo.Hostname.Trim(), My.Settings.WslStarterListenAddress.Trim(), StringComparison.OrdinalIgnoreCase) AndAlso
                                   port = My.Settings.WslStarterPort.Trim()
            If isWsl AndAlso showMessage Then
                Core.Runtime.MessageCollector.AddMessage(MsgClass.InfoMsg, "The connection """ & conInfo.Name & """ goes to the WSL starter.", False)
            End If
            Return isWsl
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, ex.Message, False)
            Return False
        End Try
    End Function

End Class
End Namespace

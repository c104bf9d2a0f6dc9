Imports WinSSHTerm.Core

Namespace Tools
''' <summary>
''' Opening connections: the check of connections before they open, and the name quick connect
''' gives a connection from its host.
''' </summary>
Partial Public Class Misc

    ''' <summary>
    ''' Checks connections before they open: each needs a host, and a port, when given, must be a
    ''' number from 1 to 65535. Nothing when all pass; else the first failure as
    ''' {UniqueIdentifier: StatusValidationFailed, ValidationFailedProperty: the message}.
    ''' </summary>
    Public Shared Function validateConnectionList(conInfoList As List(Of ConnectionInfo)) As Dictionary(Of String, String)
        For Each conInfo As ConnectionInfo In conInfoList
            Dim message As String = Nothing
            Dim portNumber As Integer
            If String.IsNullOrWhiteSpace(conInfo.Hostname) Then
                message = "Connection """ & conInfo.Name & """: the host is missing."
            ElseIf Not String.IsNullOrWhiteSpace(conInfo.Port) AndAlso Not (Integer.TryParse(conInfo.Port.Trim(), portNumber) AndAlso portNumber >= 1 AndAlso portNumber <= 65535) Then
                message = "Connection """ & conInfo.Name & """: the port """ & conInfo.Port & """ is not a port number."
            End If
            If message IsNot Nothing Then
                Return New Dictionary(Of String, String) From {
                    {My.Resources.UniqueIdentifier, My.Resources.StatusValidationFailed},
                    {My.Resources.ValidationFailedProperty, message}}
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The connection's host (for a WSL connection, its host field as well), with ":port" when
    ''' withPort and a port is set.
    ''' </summary>
    Public Shared Function getHostname(conInfo As ConnectionInfo, isWslConnection As Boolean, withPort As Boolean) As String
        Dim hostname As String = conInfo.Hostname
        If withPort AndAlso Not String.IsNullOrWhiteSpace(conInfo.Port) Then
            hostname &= ":" & conInfo.Port.Trim()
        End If
        Return hostname
    End Function

End Class
End Namespace

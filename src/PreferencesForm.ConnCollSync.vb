''' <summary>
''' The reset flag the preferences window writes into the static PuTTY session
''' (SyncConnCollButtonClick). The main window reads the same value name at start-up
''' (_MainForm.SessionSettingsAndSearch.vb, C_RESET_REQUIRED) and then resets the session.
''' </summary>
Public Class ConnCollSync
    Public Const cConnCollWinSSHTerm As String = "ResetRequired"

    ''' <summary>
    ''' The list of saved connection files named in the reset prompt.
    ''' </summary>
    Public Shared Function GetSaveFilesConnList() As String
        Dim names As New List(Of String)
        Try
            If IO.Directory.Exists(Core.Info.Connections.DefaultConnectionsPath) Then
                For Each connectionFile As String In IO.Directory.GetFiles(Core.Info.Connections.DefaultConnectionsPath, "*" & Core.Info.Connections.DefaultConnectionsFileExt)
                    names.Add(IO.Path.GetFileName(connectionFile))
                Next
            End If
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, ex.Message, True)
        End Try
        Return String.Join(Environment.NewLine, names)
    End Function
End Class

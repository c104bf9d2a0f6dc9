''' <summary>
''' The reset flag the preferences window writes into the static PuTTY session
''' (SyncConnCollButtonClick). The main window reads the same value name at start-up
''' (_MainForm.7.vb, C_RESET_REQUIRED) and then resets the session.
''' </summary>
Public Class ConnCollSync
    Public Const cConnCollWinSSHTerm As String = "ResetRequired"

    ''' <summary>
    ''' The list of saved connection files named in the reset prompt.
    ''' </summary>
    Public Shared Function GetSaveFilesConnList() As String
        Throw New NotImplementedException()
    End Function
End Class

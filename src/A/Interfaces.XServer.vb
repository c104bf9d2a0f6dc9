' Maps the integer X server identifiers declared here to their display names, returning an empty
' string for any value outside 0 to 4.
Imports WinSSHTerm
Namespace Global.A
Module Interfaces_XServer
    Public Const X_SERVER_GWENVIEW As Integer = 0
    Public Const X_SERVER_VCXSRV As Integer = 1
    Public Const X_SERVER_XMING As Integer = 2
    Public Const X_SERVER_STR As Integer = 3
    Public Const X_SERVER_MOBAXTERM As Integer = 4
    ''' <summary>
    ''' Returns String value for given XEmulStringConst
    ''' </summary>
    Public Function XServerConstToStr(searchedVal As Integer) As String
        Select Case searchedVal
            Case X_SERVER_GWENVIEW
                Return "gWenView"
            Case X_SERVER_VCXSRV
                Return "VcXsrv"
            Case X_SERVER_XMING
                Return "Xming"
            Case X_SERVER_STR
                Return "STR"
            Case X_SERVER_MOBAXTERM
                Return "MobaXTerm"
        End Select
        ' Reached only when no constant matches, for example 5 or -1, so callers get String.Empty
        ' rather than an exception.
        Return String.Empty
    End Function
End Module
End Namespace

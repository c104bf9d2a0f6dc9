Imports System.Text

Namespace Tools
''' <summary>
''' Builds a command line from single arguments, joined by spaces. With EscapeForShell True
''' (the default), an argument added with escaping is quoted the Windows way when it holds a
''' space, tab or quote.
''' </summary>
Public Class CLIArguments
    Private ReadOnly _arguments As New List(Of String)

    Public Property EscapeForShell As Boolean = True

    Public Sub New()
    End Sub

    Public Sub Add(argument As String, Optional escape As Boolean = True)
        If escape AndAlso EscapeForShell Then
            _arguments.Add(QuoteArgument(argument))
        Else
            _arguments.Add(argument)
        End If
    End Sub

    Public Overrides Function ToString() As String
        Return String.Join(" ", _arguments)
    End Function

    ''' <summary>
    ''' Backslashes before a quote, and before the closing quote, are doubled; quotes are escaped
    ''' with a backslash.
    ''' </summary>
    Private Shared Function QuoteArgument(argument As String) As String
        If argument Is Nothing Then argument = String.Empty
        If argument.Length > 0 AndAlso argument.IndexOfAny({" "c, ControlChars.Tab, """"c}) < 0 Then Return argument
        Dim sb As New StringBuilder("""")
        Dim backslashes As Integer = 0
        For Each c As Char In argument
            If c = "\"c Then
                backslashes += 1
            ElseIf c = """"c Then
                sb.Append("\"c, backslashes * 2 + 1)
                sb.Append(c)
                backslashes = 0
            Else
                sb.Append("\"c, backslashes)
                sb.Append(c)
                backslashes = 0
            End If
        Next
        sb.Append("\"c, backslashes * 2)
        sb.Append(""""c)
        Return sb.ToString()
    End Function
End Class
End Namespace

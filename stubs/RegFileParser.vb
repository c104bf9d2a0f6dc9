' Stand-in for the RegFileParser library (a reader of registry export files), which is not to be had here.
' Only what the program calls: RegFileObject(path) with RegValues and each value's Entry and Value.
Imports System.IO

Namespace RegFileParser
''' <summary>
''' A registry export file (.reg) read into its keys and values, e.g. a terminal client's colour
''' settings (PreferencesColorSchemesForm). Nothing is written to the registry.
''' </summary>
Public Class RegFileObject
    ''' <summary>
    ''' Key path (the text between the brackets) -> value name -> value. A key that appears twice
    ''' gets its values merged; the last value of a name wins.
    ''' </summary>
    Public ReadOnly Property RegValues As New Dictionary(Of String, Dictionary(Of String, RegValueObject))

    ''' <summary>
    ''' Reads the file (regedit writes UTF-16 with a byte order mark; ReadAllLines detects it).
    ''' Lines ending in "\" go on in the next line (hex values).
    ''' </summary>
    Public Sub New(path As String)
        Dim currentKey As String = Nothing
        Dim pending As String = String.Empty
        For Each rawLine As String In File.ReadAllLines(path)
            Dim line As String = pending & rawLine.Trim()
            If line.EndsWith("\") Then
                pending = line.Substring(0, line.Length - 1)
                Continue For
            End If
            pending = String.Empty
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                currentKey = line.Substring(1, line.Length - 2)
                If Not RegValues.ContainsKey(currentKey) Then
                    RegValues.Add(currentKey, New Dictionary(Of String, RegValueObject))
                End If
            ElseIf currentKey IsNot Nothing AndAlso (line.StartsWith("""") OrElse line.StartsWith("@=")) Then
                Dim value As RegValueObject = RegValueObject.FromLine(line)
                If value IsNot Nothing Then
                    RegValues(currentKey)(value.Entry) = value
                End If
            End If
        Next
    End Sub
End Class

''' <summary>
''' One value of a key: Entry is its name ("@" for the default value), Value its data as text,
''' without the quotes of a string value (e.g. "187,187,187") and with any "dword:"/"hex:" prefix
''' kept.
''' </summary>
Public Class RegValueObject
    Public Property Entry As String
    Public Property Value As String

    ''' <summary>
    ''' Nothing for a line that holds no "name"=data pair.
    ''' </summary>
    Friend Shared Function FromLine(line As String) As RegValueObject
        Dim name As String
        Dim rest As String
        If line.StartsWith("@=") Then
            name = "@"
            rest = line.Substring(2)
        Else
            Dim nameEnd As Integer = ClosingQuote(line, 1)
            If nameEnd < 0 OrElse nameEnd + 1 >= line.Length OrElse line(nameEnd + 1) <> "="c Then Return Nothing
            name = Unescape(line.Substring(1, nameEnd - 1))
            rest = line.Substring(nameEnd + 2)
        End If
        If rest.StartsWith("""") Then
            Dim valueEnd As Integer = ClosingQuote(rest, 1)
            If valueEnd < 0 Then Return Nothing
            rest = Unescape(rest.Substring(1, valueEnd - 1))
        End If
        Return New RegValueObject With {.Entry = name, .Value = rest}
    End Function

    ''' <summary>
    ''' The index of the quote that closes a quoted text starting at start, skipping \" and \\.
    ''' </summary>
    Private Shared Function ClosingQuote(s As String, start As Integer) As Integer
        Dim i As Integer = start
        While i < s.Length
            If s(i) = "\"c Then
                i += 2
                Continue While
            End If
            If s(i) = """"c Then Return i
            i += 1
        End While
        Return -1
    End Function

    ''' <summary>
    ''' \" becomes " and \\ becomes \, read from left to right.
    ''' </summary>
    Private Shared Function Unescape(s As String) As String
        Dim sb As New System.Text.StringBuilder()
        Dim i As Integer = 0
        While i < s.Length
            If s(i) = "\"c AndAlso i + 1 < s.Length Then i += 1
            sb.Append(s(i))
            i += 1
        End While
        Return sb.ToString()
    End Function
End Class
End Namespace

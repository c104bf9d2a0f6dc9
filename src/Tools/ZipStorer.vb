Imports System.IO
Imports System.IO.Compression

Namespace Tools
''' <summary>
''' Reads a zip archive: its list of entries and the extraction of one entry to a file
''' (System.IO.Compression underneath).
''' </summary>
Public Class ZipStorer
    Private ReadOnly _archive As ZipArchive

    ''' <summary>
    ''' One entry of the archive. FilenameInZip is its path inside the archive ("/" separated).
    ''' </summary>
    Public Class ZipFileEntry
        Friend Entry As ZipArchiveEntry
        Public FilenameInZip As String
        Public FileSize As Long
        Public CompressedSize As Long
        Public ModifyTime As Date

        Public Overrides Function ToString() As String
            Return FilenameInZip
        End Function
    End Class

    Private Sub New(archive As ZipArchive)
        _archive = archive
    End Sub

    ''' <summary>
    ''' Only reading is supported: any access other than Read opens the archive for update.
    ''' </summary>
    Public Shared Function Open(filename As String, access As FileAccess) As ZipStorer
        Dim mode As ZipArchiveMode = If(access = FileAccess.Read, ZipArchiveMode.Read, ZipArchiveMode.Update)
        Dim share As FileShare = If(access = FileAccess.Read, FileShare.Read, FileShare.None)
        Dim stream As New FileStream(filename, FileMode.Open, access, share)
        Return New ZipStorer(New ZipArchive(stream, mode, False))
    End Function

    Public Function ReadCentralDir() As List(Of ZipFileEntry)
        Dim result As New List(Of ZipFileEntry)
        For Each entry As ZipArchiveEntry In _archive.Entries
            result.Add(New ZipFileEntry With {.Entry = entry,
                                             .FilenameInZip = entry.FullName,
                                             .FileSize = entry.Length,
                                             .CompressedSize = entry.CompressedLength,
                                             .ModifyTime = entry.LastWriteTime.LocalDateTime})
        Next
        Return result
    End Function

    ''' <summary>
    ''' Writes the entry to filename, creating its folder; a folder entry only creates the folder.
    ''' An existing file is overwritten.
    ''' </summary>
    Public Function ExtractFile(zfe As ZipFileEntry, filename As String) As Boolean
        If zfe.FilenameInZip.EndsWith("/") Then
            Directory.CreateDirectory(filename)
            Return True
        End If
        Dim folder As String = Path.GetDirectoryName(filename)
        If Not String.IsNullOrEmpty(folder) Then Directory.CreateDirectory(folder)
        Using input As Stream = zfe.Entry.Open()
            Using output As New FileStream(filename, FileMode.Create, FileAccess.Write)
                input.CopyTo(output)
            End Using
        End Using
        Return True
    End Function

    Public Sub Close()
        _archive.Dispose()
    End Sub
End Class
End Namespace

Imports System.IO
Imports WinSSHTerm.Core

Namespace Tools
''' <summary>
''' The configured helper programs: their versions, and the package-manager shims that stand in
''' for them.
''' </summary>
Partial Public Class Misc

    ''' <summary>
    ''' Fills Core.Runtime.BinaryVersionList with the file version of each configured tool that
    ''' exists (terminal client, key generator, plink, file-transfer client, key agent, X server).
    ''' A file without a version resource gets an empty version.
    ''' </summary>
    Public Shared Sub collectBinaryInfo()
        Core.Runtime.BinaryVersionList.Clear()
        For Each toolPath As String In {getConfiguredPuTTYPath(), getConfiguredPuttygenPath(), getConfiguredPlinkPath(),
                                        getConfiguredWinscpPath(), getConfiguredPageantPath(), getConfiguredVcxsrvPath()}
            Try
                If String.IsNullOrWhiteSpace(toolPath) OrElse Not File.Exists(toolPath) Then Continue For
                Dim info As FileVersionInfo = FileVersionInfo.GetVersionInfo(toolPath)
                Dim versionText As String = String.Empty
                If info.FileMajorPart <> 0 OrElse info.FileMinorPart <> 0 OrElse info.FileBuildPart <> 0 Then
                    versionText = info.FileMajorPart & "." & info.FileMinorPart & "." & info.FileBuildPart
                End If
                Core.Runtime.BinaryVersionList(toolPath) = versionText
            Catch ex As Exception
                Core.Runtime.MessageCollector.AddMessage(MsgClass.WarningMsg, toolPath & ": " & ex.Message, True)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Writes the user colour schemes 2 to 6, their tab colours and the scheme names into the
    ''' settings, in the form deserialzeColor and the main window's start read back: Base64 text of
    ''' a gzip-compressed protobuf list.
    ''' </summary>
    Public Shared Sub serializeColorSchemesToSettings()
        With My.Settings
            .TerminalColorScheme2 = serializeToBase64(New List(Of ColorRGB)(Core.Runtime.ColorScheme2List))
            .TerminalColorScheme3 = serializeToBase64(New List(Of ColorRGB)(Core.Runtime.ColorScheme3List))
            .TerminalColorScheme4 = serializeToBase64(New List(Of ColorRGB)(Core.Runtime.ColorScheme4List))
            .TerminalColorScheme5 = serializeToBase64(New List(Of ColorRGB)(Core.Runtime.ColorScheme5List))
            .TerminalColorScheme6 = serializeToBase64(New List(Of ColorRGB)(Core.Runtime.ColorScheme6List))
            .TerminalTabColors2 = serializeToBase64(New List(Of ColorRGB)(Core.Runtime.TabColor2List))
            .TerminalTabColors3 = serializeToBase64(New List(Of ColorRGB)(Core.Runtime.TabColor3List))
            .TerminalTabColors4 = serializeToBase64(New List(Of ColorRGB)(Core.Runtime.TabColor4List))
            .TerminalTabColors5 = serializeToBase64(New List(Of ColorRGB)(Core.Runtime.TabColor5List))
            .TerminalTabColors6 = serializeToBase64(New List(Of ColorRGB)(Core.Runtime.TabColor6List))
            .TerminalColorSchemeNames = serializeToBase64(New List(Of ColorSchemeName)(Core.Runtime.ColorSchemeNamesList))
        End With
    End Sub

    Private Shared Function serializeToBase64(Of T)(list As List(Of T)) As String
        Using ms As New MemoryStream()
            Using gz As New IO.Compression.GZipStream(ms, IO.Compression.CompressionMode.Compress, True)
                ProtoBuf.Serializer.Serialize(gz, list)
            End Using
            Return Convert.ToBase64String(ms.ToArray())
        End Using
    End Function

    ''' <summary>
    ''' When GeneralReplaceChocolateyShims is on, a custom tool location that is a Chocolatey shim
    ''' (an exe in a "chocolatey\bin" folder that only starts the real program) is replaced by the
    ''' program the shim points at; the shim tells it when run with --shimgen-noop.
    ''' </summary>
    Public Shared Sub handleChocolateyShims()
        If Not My.Settings.GeneralReplaceChocolateyShims Then Exit Sub
        If My.Settings.TerminalCustomPuttyLocationEnabled Then My.Settings.TerminalCustomPuttyLocation = getChocolateyShimTarget(My.Settings.TerminalCustomPuttyLocation)
        If My.Settings.PuttygenCustomLocationEnabled Then My.Settings.PuttygenCustomLocation = getChocolateyShimTarget(My.Settings.PuttygenCustomLocation)
        If My.Settings.JumpServerCustomPlinkLocationEnabled Then My.Settings.JumpServerCustomPlinkLocation = getChocolateyShimTarget(My.Settings.JumpServerCustomPlinkLocation)
        If My.Settings.CopyFilesCustomWinscpLocationEnabled Then My.Settings.CopyFilesCustomWinscpLocation = getChocolateyShimTarget(My.Settings.CopyFilesCustomWinscpLocation)
        If My.Settings.PageantCustomLocationEnabled Then My.Settings.PageantCustomLocation = getChocolateyShimTarget(My.Settings.PageantCustomLocation)
        If My.Settings.XServerCustomVcxsrvLocationEnabled Then My.Settings.XServerCustomVcxsrvLocation = getChocolateyShimTarget(My.Settings.XServerCustomVcxsrvLocation)
    End Sub

    ''' <summary>
    ''' The program a Chocolatey shim starts, or toolPath itself when it is no shim or the shim
    ''' names no existing program.
    ''' </summary>
    Private Shared Function getChocolateyShimTarget(toolPath As String) As String
        Try
            If String.IsNullOrWhiteSpace(toolPath) OrElse Not File.Exists(toolPath) Then Return toolPath
            Dim folder As String = Path.GetDirectoryName(Path.GetFullPath(toolPath)).TrimEnd("\"c, "/"c)
            If Not folder.EndsWith("chocolatey" & Path.DirectorySeparatorChar & "bin", StringComparison.OrdinalIgnoreCase) Then Return toolPath
            Dim startInfo As New ProcessStartInfo(toolPath, "--shimgen-noop") With {
                .UseShellExecute = False, .RedirectStandardOutput = True, .CreateNoWindow = True}
            Using shim As Process = Process.Start(startInfo)
                Dim output As String = shim.StandardOutput.ReadToEnd()
                shim.WaitForExit(5000)
                For Each line As String In output.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                    Dim marker As Integer = line.IndexOf("path to executable:", StringComparison.OrdinalIgnoreCase)
                    If marker >= 0 Then
                        Dim target As String = line.Substring(marker + "path to executable:".Length).Trim()
                        If File.Exists(target) Then Return target
                    End If
                Next
            End Using
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(MsgClass.WarningMsg, toolPath & ": " & ex.Message, True)
        End Try
        Return toolPath
    End Function

End Class
End Namespace

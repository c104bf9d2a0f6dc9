Imports System.IO.Compression
Imports WinSSHTerm.Core

''' <summary>
''' The WSL starter's run window (Core.Runtime.Windows.Show with WindowType.WslStarter): starts
''' wsl.exe once for each enabled entry (a Row whose ActionSection/Enabled is true) of the stored
''' configuration, passing the section of the run: mode 0 autostart, 1 setup, 2 install, as the
''' three run buttons of WslStarterForm pass them. A startup run closes itself afterwards when
''' WslStarterAutoCloseWindow is set.
''' </summary>
Public Class WslStarterFormRunner
    Private ReadOnly mMode As Integer

    Public Sub New(mode As Integer)
        InitializeComponent()
        mMode = mode
    End Sub

    ''' <summary>
    ''' The section names in mode order.
    ''' </summary>
    Public Shared ReadOnly Sections As String() = {Info.WSL.Autostart1_2, Info.WSL.Setup1_2, Info.WSL.Install2_2}

    ''' <summary>
    ''' The stored configuration text: Base64 of GZip of a protobuf string, as WslStarterForm
    ''' saves it. Nothing stored gives "".
    ''' </summary>
    Public Shared Function loadStoredXml() As String
        If String.IsNullOrEmpty(My.Settings.WslStarterXml) Then Return String.Empty
        Using ms As New IO.MemoryStream(Convert.FromBase64String(My.Settings.WslStarterXml))
            Using ds As New GZipStream(ms, CompressionMode.Decompress)
                Return ProtoBuf.Serializer.Deserialize(Of String)(ds)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The enabled entries of a configuration: each Row of the schema's root whose
    ''' ActionSection/Enabled is true, by its RegisterShellActionName ("" when it has none).
    ''' </summary>
    Public Shared Function getEnabledEntries(xmlText As String) As List(Of String)
        Dim entries As New List(Of String)
        Dim doc As New Xml.XmlDocument()
        doc.LoadXml(xmlText)
        Dim ns As New Xml.XmlNamespaceManager(doc.NameTable)
        ns.AddNamespace("w", My.Resources.MsNamespace)
        For Each row As Xml.XmlNode In doc.SelectNodes("/w:" & My.Resources.Ck & "/w:Row", ns)
            Dim enabled As Xml.XmlNode = row.SelectSingleNode("w:ActionSection/w:Enabled", ns)
            If enabled IsNot Nothing AndAlso Xml.XmlConvert.ToBoolean(enabled.InnerText.Trim()) Then
                Dim name As Xml.XmlNode = row.SelectSingleNode("w:RegisterShellActionName", ns)
                entries.Add(If(name Is Nothing, String.Empty, name.InnerText))
            End If
        Next
        Return entries
    End Function

    Private Sub WslStarterFormRunner_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            Dim section As String = Sections(mMode)
            For Each entry As String In getEnabledEntries(loadStoredXml())
                Dim psi As New ProcessStartInfo(Info.WSL.WslExePath, section) With {.UseShellExecute = False}
                Dim p As Process = Process.Start(psi)
                tbxOutput.AppendText(entry & ": " & psi.FileName & " " & psi.Arguments & " (" & p.Id & ")" & Environment.NewLine)
            Next
            If mMode = 0 AndAlso My.Settings.WslStarterAutoCloseWindow Then
                Close()
            End If
        Catch ex As Exception
            tbxOutput.AppendText(ex.Message & Environment.NewLine)
            Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, "Error starting the WSL starter: " & ex.Message, False)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub
End Class

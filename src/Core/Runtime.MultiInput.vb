Imports System.ComponentModel
Imports System.IO
Imports System.IO.Compression
Imports ProtoBuf
Imports WinSSHTerm.Tools

Namespace Core
Partial Public Class Runtime

#Region "Multi-input scripts and connection groups in the settings"
    ''' <summary>
    ''' The script buttons on the multi-input bar (btnTool1 to btnTool25).
    ''' </summary>
    Public Const MultiInputScriptButtonCount As Integer = 25

    ''' <summary>
    ''' The scripts kept in My.Settings.MultiInputScripts.
    ''' </summary>
    Public Shared Function LoadMultiInputScripts() As BindingList(Of MultiInputScript)
        Return New BindingList(Of MultiInputScript)(deserializeSettingsList(Of MultiInputScript)(My.Settings.MultiInputScripts))
    End Function

    ''' <summary>
    ''' The button slots kept in My.Settings.MultiInputButtons, always MultiInputScriptButtonCount
    ''' of them: missing slots are added empty (an empty caption hides the button).
    ''' </summary>
    Public Shared Function LoadMultiInputScriptButtons() As BindingList(Of MultiInputScriptButton)
        Dim buttons As New BindingList(Of MultiInputScriptButton)
        For Each button As MultiInputScriptButton In deserializeSettingsList(Of MultiInputScriptButton)(My.Settings.MultiInputButtons)
            If buttons.Count < MultiInputScriptButtonCount Then buttons.Add(button)
        Next
        While buttons.Count < MultiInputScriptButtonCount
            buttons.Add(New MultiInputScriptButton())
        End While
        Return buttons
    End Function

    ''' <summary>
    ''' The connection groups kept in My.Settings.ConnectionGroups.
    ''' </summary>
    Public Shared Function LoadConGroups() As BindingList(Of ConGroup)
        Return New BindingList(Of ConGroup)(deserializeSettingsList(Of ConGroup)(My.Settings.ConnectionGroups))
    End Function

    ''' <summary>
    ''' Writes MultiInputScriptList and MultiInputScriptButtonList to the settings and saves them.
    ''' </summary>
    Public Shared Sub SaveMultiInputScripts()
        Try
            My.Settings.MultiInputScripts = serializeSettingsList(MultiInputScriptList.ToList())
            My.Settings.MultiInputButtons = serializeSettingsList(MultiInputScriptButtonList.ToList())
            My.Settings.Save()
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, "Error saving the multi-input scripts: " & ex.Message, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes ConGroupsList to the settings and saves them.
    ''' </summary>
    Public Shared Sub SaveConGroups()
        Try
            My.Settings.ConnectionGroups = serializeSettingsList(ConGroupsList.ToList())
            My.Settings.Save()
            My.Forms._MainForm.updateXShellPopupMenuItem()
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, "Error saving the connection groups: " & ex.Message, False)
        End Try
    End Sub

    ''' <summary>
    ''' Base64 text of a gzip-compressed protobuf list, the form the colour schemes are kept in.
    ''' </summary>
    Private Shared Function serializeSettingsList(Of T)(list As List(Of T)) As String
        Using ms As New MemoryStream()
            Using gz As New GZipStream(ms, CompressionMode.Compress)
                Serializer.Serialize(gz, list)
            End Using
            Return Convert.ToBase64String(ms.ToArray())
        End Using
    End Function

    ''' <summary>
    ''' The reverse of serializeSettingsList. Empty data gives an empty list; on a decode failure
    ''' the error is logged and the list is empty.
    ''' </summary>
    Private Shared Function deserializeSettingsList(Of T)(data As String) As List(Of T)
        If String.IsNullOrEmpty(data) Then Return New List(Of T)
        Try
            Using ms As New MemoryStream(Convert.FromBase64String(data))
                Using gz As New GZipStream(ms, CompressionMode.Decompress)
                    Return Serializer.Deserialize(Of List(Of T))(gz)
                End Using
            End Using
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, "Error reading " & GetType(T).Name & " from the settings: " & ex.Message, True)
        End Try
        Return New List(Of T)
    End Function
#End Region

End Class
End Namespace

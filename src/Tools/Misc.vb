Imports System.ComponentModel
Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports System.Xml
Imports System.Xml.Schema
Imports ProtoBuf
Imports WinSSHTerm.Core

Namespace Tools
''' <summary>
''' Shared helpers used across the program: Base64 and file helpers, configured tool paths, key
''' state, processes of this session, colour and dictionary (de)serialization, XML checks.
''' </summary>
Partial Public Class Misc

#Region "Text and Base64"
    ''' <summary>
    ''' UTF-8 text to Base64. Nothing or an empty text gives an empty text.
    ''' </summary>
    Public Shared Function ToBase64(plainText As String) As String
        If String.IsNullOrEmpty(plainText) Then Return String.Empty
        Return Convert.ToBase64String(Encoding.UTF8.GetBytes(plainText))
    End Function

    ''' <summary>
    ''' Base64 to UTF-8 text. Nothing or an empty text gives an empty text.
    ''' </summary>
    Public Shared Function FromBase64(base64Text As String) As String
        If String.IsNullOrEmpty(base64Text) Then Return String.Empty
        Return Encoding.UTF8.GetString(Convert.FromBase64String(base64Text))
    End Function

    ''' <summary>
    ''' Never throws: text that is not a whole number gives -1.
    ''' </summary>
    Public Shared Function stringToInt(value As String) As Integer
        Dim result As Integer
        If Integer.TryParse(value, result) Then
            Return result
        End If
        Return -1
    End Function

    ''' <summary>
    ''' True when the whole value is one template variable (opening bracket, name, closing
    ''' bracket), as AesCrypt.replaceTemplVar replaces them.
    ''' </summary>
    Public Shared Function isConnectionVariable(value As String) As Boolean
        If String.IsNullOrEmpty(value) Then Return False
        Dim closing As String = Languages.Translation.bTr
        Return (value.StartsWith(Languages.Translation.bTq) OrElse value.StartsWith(Languages.Translation.bTx)) AndAlso value.EndsWith(closing)
    End Function

    ''' <summary>
    ''' The tab prefixes of the connection's folders, outermost first.
    ''' </summary>
    Public Shared Function buildConnectionNamePrefix(conInfo As ConnectionInfo) As String
        Dim prefix As String = String.Empty
        If conInfo Is Nothing Then Return prefix
        Dim container As ContainerInfo = conInfo.Parent
        ' A folder's own ConnectionInfo has the folder itself as Parent, so its prefix counts too.
        While container IsNot Nothing
            If Not String.IsNullOrEmpty(container.TabPrefix) Then
                prefix = container.TabPrefix & prefix
            End If
            container = container.Parent
        End While
        Return prefix
    End Function

    ''' <summary>
    ''' A dictionary stored as Base64 text of its protobuf form. Nothing or an empty text gives an
    ''' empty dictionary.
    ''' </summary>
    Public Shared Function getDictionaryFromBase64String(base64Text As String) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        If String.IsNullOrEmpty(base64Text) Then Return result
        Using ms As New MemoryStream(Convert.FromBase64String(base64Text))
            Dim read As Dictionary(Of String, String) = Serializer.Deserialize(Of Dictionary(Of String, String))(ms)
            If read IsNot Nothing Then
                For Each kvp As KeyValuePair(Of String, String) In read
                    result(kvp.Key) = kvp.Value
                Next
            End If
        End Using
        Return result
    End Function

    Public Shared Function getBase64StringFromDictionary(dict As Dictionary(Of String, String)) As String
        If dict Is Nothing OrElse dict.Count = 0 Then Return String.Empty
        Using ms As New MemoryStream()
            Serializer.Serialize(ms, dict)
            Return Convert.ToBase64String(ms.ToArray())
        End Using
    End Function

    ''' <summary>
    ''' Fills list from colour data stored as Base64 text of a gzip-compressed protobuf
    ''' List(Of ColorRGB). Tab colours (isTabColor True, 3 entries) and terminal schemes (22
    ''' entries) are stored the same way. Empty data adds nothing; on a decode failure the list
    ''' stays as it was and the error is logged.
    ''' </summary>
    Public Shared Sub deserialzeColor(data As String, list As BindingList(Of ColorRGB), isTabColor As Boolean)
        If String.IsNullOrEmpty(data) Then Return
        Try
            Using ms As New MemoryStream(Convert.FromBase64String(data))
                Using gz As New GZipStream(ms, CompressionMode.Decompress)
                    For Each color As ColorRGB In Serializer.Deserialize(Of List(Of ColorRGB))(gz)
                        list.Add(color)
                    Next
                End Using
            End Using
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Fills an empty or short slot list with copies of the preset's colours.
    ''' </summary>
    Public Shared Sub fillEmptySlot(slot As BindingList(Of ColorRGB), preset As BindingList(Of ColorRGB))
        For id = slot.Count To preset.Count - 1
            slot.Add(New ColorRGB(preset(id).Red, preset(id).Green, preset(id).Blue))
        Next
    End Sub
#End Region

#Region "Files and paths"
    ''' <summary>
    ''' Copies with write-through, so the target is on disk when this returns. An existing target
    ''' is overwritten.
    ''' </summary>
    Public Shared Sub copyFileWriteThrough(sourceFile As String, targetFile As String)
        Using input As New FileStream(sourceFile, FileMode.Open, FileAccess.Read, FileShare.Read)
            Using output As New FileStream(targetFile, FileMode.Create, FileAccess.Write, FileShare.None, 4096, FileOptions.WriteThrough)
                input.CopyTo(output)
                output.Flush(True)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' True only when both files exist and hold the same bytes; a missing file gives False.
    ''' </summary>
    Public Shared Function FileEqual(file1 As String, file2 As String) As Boolean
        If Not File.Exists(file1) OrElse Not File.Exists(file2) Then Return False
        Dim info1 As New FileInfo(file1)
        Dim info2 As New FileInfo(file2)
        If info1.Length <> info2.Length Then Return False
        Dim bytes1 As Byte() = File.ReadAllBytes(file1)
        Dim bytes2 As Byte() = File.ReadAllBytes(file2)
        For i As Integer = 0 To bytes1.Length - 1
            If bytes1(i) <> bytes2(i) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' A path inside the program folder comes back relative to it; any other path as given.
    ''' </summary>
    Public Shared Function getRelativeOrAbsolutePath(filePath As String) As String
        If String.IsNullOrEmpty(filePath) Then Return filePath
        Dim homePath As String = Info.General.HomePath
        If Not homePath.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            homePath &= Path.DirectorySeparatorChar
        End If
        If filePath.StartsWith(homePath, StringComparison.OrdinalIgnoreCase) Then
            Return filePath.Substring(homePath.Length)
        End If
        Return filePath
    End Function

    ''' <summary>
    ''' The user's download folder (the start folder of the install dialogs); the profile folder
    ''' when there is none.
    ''' </summary>
    Public Shared Function downloadPathHelper() As String
        Dim profilePath As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
        Dim downloadPath As String = Path.Combine(profilePath, "Downloads")
        If Directory.Exists(downloadPath) Then Return downloadPath
        Return profilePath
    End Function

    Public Shared Function getConfiguredPuTTYPath() As String
        If My.Settings.TerminalCustomPuttyLocationEnabled Then Return My.Settings.TerminalCustomPuttyLocation
        Return Info.General.PuttyToolsPath
    End Function

    Public Shared Function getConfiguredPuttygenPath() As String
        If My.Settings.PuttygenCustomLocationEnabled Then Return My.Settings.PuttygenCustomLocation
        Return Info.General.PuttygenToolsPath
    End Function

    Public Shared Function getConfiguredPlinkPath() As String
        If My.Settings.JumpServerCustomPlinkLocationEnabled Then Return My.Settings.JumpServerCustomPlinkLocation
        Return Info.General.PuttyPlinkToolsPath
    End Function

    Public Shared Function getConfiguredWinscpPath() As String
        If My.Settings.CopyFilesCustomWinscpLocationEnabled Then Return My.Settings.CopyFilesCustomWinscpLocation
        Return Info.General.WinSCPToolsPath
    End Function

    Public Shared Function getConfiguredPageantPath() As String
        If My.Settings.PageantCustomLocationEnabled Then Return My.Settings.PageantCustomLocation
        Return Info.General.PageantToolsPath
    End Function

    Public Shared Function getConfiguredVcxsrvPath() As String
        If My.Settings.XServerCustomVcxsrvLocationEnabled Then Return My.Settings.XServerCustomVcxsrvLocation
        Return Info.General.XServerToolsPath
    End Function

    Public Shared Function GetPowerShellPath() As String
        Return Path.Combine(Environment.SystemDirectory, "WindowsPowerShell", "v1.0", "powershell.exe")
    End Function

    ''' <summary>
    ''' The file-transfer client's default parameters followed by the custom ones.
    ''' </summary>
    Public Shared Function getFullWinSCPParams(customParams As String) As String
        If String.IsNullOrWhiteSpace(customParams) Then Return Info.General.WinSCPDefaultParameters
        Return Info.General.WinSCPDefaultParameters & " " & customParams.Trim()
    End Function
#End Region

#Region "XML"
    ''' <summary>
    ''' Nothing when the XML is valid against the schema; otherwise the error text (from
    ''' XmlValidationErrorBuilder, or the exception's message when the XML or schema can't be read).
    ''' </summary>
    Public Shared Function validateXmlWithXsdSchema(xmlText As String, xsdText As String) As String
        Dim errorBuilder As New XmlValidationErrorBuilder()
        Try
            Dim schemas As New XmlSchemaSet()
            Using schemaReader As XmlReader = XmlReader.Create(New StringReader(xsdText))
                schemas.Add(Nothing, schemaReader)
            End Using
            Dim settings As New XmlReaderSettings With {.ValidationType = ValidationType.Schema, .Schemas = schemas}
            AddHandler settings.ValidationEventHandler, AddressOf errorBuilder.ValidationEventHandler
            Using reader As XmlReader = XmlReader.Create(New StringReader(xmlText), settings)
                While reader.Read()
                End While
            End Using
        Catch ex As Exception
            Return ex.Message
        End Try
        Return errorBuilder.GetErrors()
    End Function

    Public Shared Function prettyPrintXml(doc As XmlDocument) As String
        Dim sb As New StringBuilder()
        Dim settings As New XmlWriterSettings With {.Indent = True, .IndentChars = "  ", .NewLineChars = vbCrLf, .NewLineHandling = NewLineHandling.Replace}
        Using writer As XmlWriter = XmlWriter.Create(sb, settings)
            doc.Save(writer)
        End Using
        Return sb.ToString()
    End Function
#End Region

#Region "Keys, windows and processes"
    Public Shared Function isCtrlPressed() As Boolean
        Return (Control.ModifierKeys And Keys.Control) = Keys.Control
    End Function

    Public Shared Function isShiftPressed() As Boolean
        Return (Control.ModifierKeys And Keys.Shift) = Keys.Shift
    End Function

    ''' <summary>
    ''' AltGr is the right Alt key (VK_RMENU).
    ''' </summary>
    Public Shared Function isAltGrPressed() As Boolean
        Return (Native.GetAsyncKeyState(&HA5) And &H8000) <> 0
    End Function

    ''' <summary>
    ''' Windows only lets the foreground thread give the foreground away, so this thread joins
    ''' the input of the current foreground window's thread while it takes the foreground.
    ''' </summary>
    Public Shared Sub ForceSetForegroundWindow(hWnd As IntPtr)
        Try
            Dim processId As Integer = 0
            Dim foregroundThreadId As Integer = Native.GetWindowThreadProcessId(Native.GetForegroundWindow(), processId)
            Dim currentThreadId As Integer = Native.GetCurrentThreadId()
            If foregroundThreadId <> currentThreadId Then
                Native.AttachThreadInput(CUInt(foregroundThreadId), CUInt(currentThreadId), True)
                Native.SetForegroundWindow(hWnd)
                Native.AttachThreadInput(CUInt(foregroundThreadId), CUInt(currentThreadId), False)
            Else
                Native.SetForegroundWindow(hWnd)
            End If
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' The running processes with this name that belong to this user session.
    ''' </summary>
    Public Shared Function getProcsOfCurrentSessionByName(processName As String) As List(Of Process)
        Dim result As New List(Of Process)
        Dim sessionId As Integer = Process.GetCurrentProcess().SessionId
        For Each proc As Process In Process.GetProcessesByName(processName)
            If proc.SessionId = sessionId Then result.Add(proc)
        Next
        Return result
    End Function

    Public Shared Sub showDownloadLink(url As String)
        Try
            Process.Start(url)
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, ex.Message, False)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Queues the terminal client's own default session ("Default Settings" beside the program's
    ''' session in the registry) as the starting values of the program's session; the caller
    ''' writes them. Without such a default session nothing is queued.
    ''' </summary>
    Public Shared Sub setWinSSHTermSessionDefaultSettings(sessionConfig As Config.Session.Base)
        Try
            Using defaultKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Info.General.PuttyRegistrySessionsBasePath & "Default%20Settings")
                If defaultKey Is Nothing Then Return
                For Each valueName As String In defaultKey.GetValueNames()
                    Dim value As Object = defaultKey.GetValue(valueName)
                    If TypeOf value Is Integer Then
                        sessionConfig.SetParameter(valueName, CInt(value))
                    ElseIf TypeOf value Is String Then
                        sessionConfig.SetParameter(valueName, CStr(value))
                    End If
                Next
            End Using
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Full screen for one form: borderless and covering its screen. Value tells whether the
    ''' form is in full screen.
    ''' </summary>
    Public Class Fullscreen
        Private ReadOnly _form As Form
        Private _savedBorderStyle As FormBorderStyle
        Private _savedWindowState As FormWindowState
        Private _savedBounds As Rectangle

        Public Property Value As Boolean

        Public Sub New(form As Form)
            _form = form
        End Sub

        ''' <summary>
        ''' With saveWindowState False the form's current border, state and bounds are not
        ''' recorded (the start-up case, where they come from the settings).
        ''' </summary>
        Public Sub EnterFullscreen(saveWindowState As Boolean)
            If saveWindowState Then
                _savedBorderStyle = _form.FormBorderStyle
                _savedWindowState = _form.WindowState
                _savedBounds = _form.Bounds
            End If
            _form.FormBorderStyle = FormBorderStyle.None
            _form.WindowState = FormWindowState.Normal
            _form.Bounds = Screen.FromControl(_form).Bounds
            Value = True
        End Sub

        ''' <summary>
        ''' Back to the border, state and bounds recorded on entering. After a start in full
        ''' screen nothing was recorded: the form gets a sizable border, the normal state and the
        ''' saved window bounds (My.Settings.WindowLocation and WindowSize).
        ''' </summary>
        Public Sub ExitFullscreen()
            If _savedBounds.IsEmpty Then
                _savedBorderStyle = FormBorderStyle.Sizable
                _savedWindowState = FormWindowState.Normal
                _savedBounds = New Rectangle(My.Settings.WindowLocation, My.Settings.WindowSize)
            End If
            _form.FormBorderStyle = _savedBorderStyle
            _form.WindowState = FormWindowState.Normal
            If Not _savedBounds.Size.IsEmpty Then _form.Bounds = _savedBounds
            _form.WindowState = _savedWindowState
            Value = False
        End Sub

        ''' <summary>
        ''' View > Full screen: enters full screen (recording the current state) or leaves it.
        ''' </summary>
        Public Sub ToggleFullscreen()
            If Value Then
                ExitFullscreen()
            Else
                EnterFullscreen(True)
            End If
        End Sub
    End Class

End Class
End Namespace

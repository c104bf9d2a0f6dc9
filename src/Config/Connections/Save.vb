' Serializes the connection tree into XML and either saves it as the local connections file or
' writes an export file. SaveXmlFile drives the process: it walks the top-level tree nodes,
' SaveTreeView recurses into containers, and SaveConnectionFields adds each connection's
' attributes. Every write goes to two writers in lockstep, one feeding a temp file and one feeding
' an in-memory string. The export property decides which nodes are kept, how passwords are encoded
' and where the result goes. When the app is closing, PrepareSave diffs the string against the
' connections file on disk to decide whether to ask the user before overwriting.
#Region "Imports"

Imports Microsoft.XmlDiffPatch
Imports System.IO
Imports System.Xml
Imports System.Text
Imports WinSSHTerm.My.Resources
Imports WinSSHTerm.Tree
Imports TreeNodeType = WinSSHTerm.Tree.NodeType
Imports PSTaskDialog
Imports WinSSHTerm.Core
Imports WinSSHTerm.Core.Runtime
Imports WinSSHTerm.Core.Info

Imports WinSSHTerm.Tools
Imports WinSSHTerm.Core.Config
Imports System.Security.Cryptography
#End Region

Namespace Config.Connections
    ''' <summary>
    ''' Set the connection and container lists and the export mode before calling Save, because the
    ''' save methods read them through the private fields and index them by each tree node's Tag.
    ''' </summary>
    Public Class Save
        ''' <summary>
        ''' Streams XML into a temp file created by SaveXmlFile; the recursive helpers write through
        ''' this field, so it must be opened before they run.
        ''' </summary>
        Private Writer As XmlTextWriter
        ''' <summary>
        ''' Gets exactly the same calls as Writer but targets a StringWriter, so the finished XML is
        ''' also available as a string for diffing and exporting.
        ''' </summary>
        Private WriterSecure As XmlTextWriter
        Private ElementCount As Integer = 0
        Private NodeId As String = CStr(0)
        ''' <summary>
        ''' True when any top-level connection or container is shared; recomputed at the start of
        ''' every save and read by the export filter.
        ''' </summary>
        Private _secureConnectionData As Boolean = False

        Private _connectionFileName As String

        ''' <summary>
        ''' Starts in mode 0, the plain local save, until a caller sets export.
        ''' </summary>
        Public Sub New()
            export = 0
        End Sub

        Public Property ConnectionFileName() As String
            Get
                Return _connectionFileName
            End Get
            Set(ByVal value As String)
                _connectionFileName = value
            End Set
        End Property
        Private _rootTreeNode As TreeNode

        Public Property RootTreeNode() As TreeNode
            Get
                Return _rootTreeNode
            End Get
            Set(ByVal value As TreeNode)
                _rootTreeNode = value
            End Set
        End Property
        Private _connectionList As ConnectionList

        Public Property ConnectionList() As ConnectionList
            Get
                Return _connectionList
            End Get
            Set(ByVal value As ConnectionList)
                _connectionList = value
            End Set
        End Property

        Private _containerList As ContainerList

        Public Property ContainerList() As ContainerList
            Get
                Return _containerList
            End Get
            Set(ByVal value As ContainerList)
                _containerList = value
            End Set
        End Property

        Private _export As Integer

        ''' <summary>
        ''' Selects the save mode: 0 writes the local file with AES-encrypted passwords and a master
        ''' password attribute; 1 writes a compressed, master-password-encrypted export; 2 writes
        ''' plain XML with non-variable passwords blanked out. The appIsClosing path always takes
        ''' the local-file route, whatever the mode.
        ''' </summary>
        Public Property export() As Integer
            Get
                Return _export
            End Get
            Set(ByVal value As Integer)
                _export = value
            End Set
        End Property

        ''' <summary>
        ''' Public entry point; returns False when saving failed or the user cancelled on exit,
        ''' otherwise True.
        ''' </summary>
        Public Function Save(ByVal appIsClosing As Boolean, Optional ByVal forceSave As Boolean = False) As Boolean
            Return SaveXmlFile(appIsClosing, forceSave)
        End Function


        ''' <summary>
        ''' Builds the whole document first, then decides where it goes, so an exception anywhere is
        ''' logged through MessageCollector and turns into a False result.
        ''' </summary>
        Private Function SaveXmlFile(ByVal appIsClosing As Boolean, Optional ByVal forceSave As Boolean = False) As Boolean 'speichert .xml
            Try
                ' Path.GetTempFileName creates an empty file on disk; every success branch below
                ' deletes it once its content has been copied or is no longer needed.
                Dim tempFilepath As String = Path.GetTempFileName
                Writer = New XmlTextWriter(tempFilepath, System.Text.Encoding.UTF8)
                Dim StringEncapsulationSecure As New StringWriter
                WriterSecure = New XmlTextWriter(StringEncapsulationSecure) 'schreibt in string

                Writer.Formatting = Formatting.Indented
                WriterSecure.Formatting = Formatting.Indented
                Writer.Indentation = 4
                WriterSecure.Indentation = 4
                Writer.WriteStartDocument()
                WriterSecure.WriteStartDocument()
                ' The root element is named after the application title, and the version attribute
                ' is the first attribute in both outputs.
                Writer.WriteStartElement(My.Application.Info.Title)
                WriterSecure.WriteStartElement(My.Application.Info.Title)
                Writer.WriteAttributeString([Property].VERSION, [Property].CONNECTIONVERSION, [Property].PROGVERSION)
                WriterSecure.WriteAttributeString([Property].VERSION, [Property].CONNECTIONVERSION, [Property].PROGVERSION)
                ' Only local saves carry the encrypted master password attribute; export files are
                ' written without it.
                If export = 0 Then
                    Dim mpAsString As String = [Property].DefaultMasterPasswordString
                    Writer.WriteAttributeString([Property].mp, [Property].CONNECTIONVERSION, AesCrypt.EncryptCached(mpAsString))
                    WriterSecure.WriteAttributeString([Property].mp, [Property].CONNECTIONVERSION, AesCrypt.EncryptCached(mpAsString))
                End If
                ' First pass: scans only the top-level nodes to learn whether any shared
                ' connection exists before any node is written, because the filter in the second
                ' pass depends on that answer.
                _secureConnectionData = False
                For Each root As TreeNode In Windows.treeForm.tvConnections.Nodes
                    If Node.GetNodeType(root) = TreeNodeType.Connection Then
                        Dim connectionInfoE As ConnectionInfo = _connectionList(root.Tag)
                        If connectionInfoE.IsSharedConnection Then
                            _secureConnectionData = True
                        End If
                    ElseIf Node.GetNodeType(root) = TreeNodeType.Container Then
                        Dim containerInfoE As ContainerInfo = _containerList(root.Tag)
                        If containerInfoE.ConnectionInfo.IsSharedConnection Then
                            _secureConnectionData = True
                        End If
                    End If
                Next
                ' Second pass: writes each top-level node. Example with roots A (shared), B and C
                ' (not shared): mode 0 writes B and C; modes 1 and 2 write only A; with no shared
                ' roots at all, modes 1 and 2 write every root.
                For Each root As TreeNode In Windows.treeForm.tvConnections.Nodes
                    Dim conInfo As ConnectionInfo = Nothing
                    Dim contInfo As ContainerInfo = Nothing
                    If Node.GetNodeType(root) = TreeNodeType.Connection Then 'Connection-Node

                        conInfo = _connectionList(root.Tag)
                        ' And does not short-circuit in VB, so both operands are always evaluated;
                        ' the node is skipped from the local file because shared connections are
                        ' left out of mode 0.
                        If conInfo.IsSharedConnection And export = 0 Then
                            Continue For
                        End If
                        ' In export modes, once any shared node exists, non-shared top-level nodes
                        ' are left out so the export holds only shared entries.
                        If Not conInfo.IsSharedConnection And _secureConnectionData And export >= 1 Then
                            Continue For
                        End If

                    ElseIf Node.GetNodeType(root) = TreeNodeType.Container Then 'Container-Node

                        conInfo = _containerList(root.Tag).ConnectionInfo
                        ' Same filter as the connection branch, applied to the container's own
                        ' ConnectionInfo; the decision covers the container's whole subtree.
                        If (conInfo.IsSharedConnection And export = 0) Or (Not conInfo.IsSharedConnection And _secureConnectionData And export >= 1) Then
                            Continue For
                        End If
                    End If
                    ' Opens the Node element with its name and type text; the container and
                    ' connection branches below close it, so exactly one of them must run for
                    ' every node opened here.
                    If (Node.GetNodeType(root) = TreeNodeType.Connection Or Node.GetNodeType(root) = TreeNodeType.Container) Then 'serialize current node
                        Writer.WriteStartElement([Property].NODE)
                        WriterSecure.WriteStartElement([Property].NODE)
                        Writer.WriteAttributeString([Property].NAME, [Property].CONNECTIONVERSION, root.Text) 'attrib
                        WriterSecure.WriteAttributeString([Property].NAME, [Property].CONNECTIONVERSION, root.Text) 'attrib
                        Writer.WriteAttributeString([Property].TYPE, [Property].CONNECTIONVERSION, Node.GetNodeTypeString(Node.GetNodeType(root))) 'attrib
                        WriterSecure.WriteAttributeString([Property].TYPE, [Property].CONNECTIONVERSION, Node.GetNodeTypeString(Node.GetNodeType(root))) 'attrib
                    End If
                    ' All container attributes are written before any child element, because an
                    ' XmlTextWriter cannot add attributes to an element once its children have
                    ' started.
                    If (Not (conInfo Is Nothing) And (Node.GetNodeType(root) = TreeNodeType.Container)) Then
                        contInfo = _containerList(root.Tag)
                        ' CStr on a Boolean produces "True" or "False", which is the text the
                        ' expanded state is stored as.
                        Writer.WriteAttributeString([Property].EXPANDED, [Property].CONNECTIONVERSION, CStr(contInfo.TreeNode.IsExpanded)) 'attrib
                        WriterSecure.WriteAttributeString([Property].EXPANDED, [Property].CONNECTIONVERSION, CStr(contInfo.TreeNode.IsExpanded)) 'attrib
                        Writer.WriteAttributeString([Property].TabPrefix, [Property].CONNECTIONVERSION, contInfo.TabPrefix) 'attrib
                        WriterSecure.WriteAttributeString([Property].TabPrefix, [Property].CONNECTIONVERSION, contInfo.TabPrefix) 'attrib
                        ' With isContainer True, SaveConnectionFields writes no attributes, so a
                        ' container element carries only name, type, expanded state and tab
                        ' prefix.
                        SaveConnectionFields(conInfo, True) 'write child-elements

                        'drilldown on current (child)node
                        SaveTreeView(root.Nodes)

                        Writer.WriteEndElement() 'elementClose
                        WriterSecure.WriteEndElement() 'elementClose
                    End If
                    ' Connection nodes have no children, so their fields are written and the
                    ' element is closed at once.
                    If (Not (conInfo Is Nothing) And (Node.GetNodeType(root) = TreeNodeType.Connection)) Then
                        SaveConnectionFields(conInfo, False) 'write child-elements
                        Writer.WriteEndElement() 'elementClose
                        WriterSecure.WriteEndElement() 'elementClose
                    End If
                Next
                ' Closes the application-title root element; the string is captured after this so
                ' it holds the complete document.
                Writer.WriteEndElement() 'root element
                WriterSecure.WriteEndElement() 'root element
                Dim DecryptedXmlFileContent As String = StringEncapsulationSecure.ToString()
                Writer.Close()
                WriterSecure.Close()
                ' begin backup************
                Dim dNow As String = Date.Now.ToString([Property].DatumFormat)
                ' Intermediate copy target: the formatted timestamp is inserted between the
                ' default file name and its extension, inside the default connections folder.
                Dim connectionsFileLastBack As String = Info.Connections.DefaultConnectionsPath & Path.DirectorySeparatorChar & Info.Connections.DefaultConnectionsFileName & dNow & Info.Connections.DefaultConnectionsFileExt
                If appIsClosing Then 'app wird geschlossen
                    ' PrepareSave runs first and must return True to reach the dialog; the prompt
                    ' also requires the setting and no forced save. If any of these is False, the
                    ' else branch saves silently.
                    If PrepareSave(DecryptedXmlFileContent) And My.Settings.CheckForConfigChangesOnExit And (Not forceSave) Then
                        Dim dlgrslt As DialogResult = PSTaskDialog.cTaskDialog.MessageBox(My.Forms._MainForm, My.Application.Info.Title, Language.strSaveConChanged, "", "", "", Language.strCheckBoxNeverShowAgain, eTaskDialogButtons.YesNoCancel, eSysIcons.Question, eSysIcons.Information)
                        ' No means discard the changes: only the temp file is removed, the
                        ' connections file stays as it was and the method still returns True.
                        If dlgrslt = DialogResult.No Then
                            File.Delete(tempFilepath)
                        ElseIf dlgrslt = DialogResult.Yes Then

                            ' Copies temp to the timestamped file and then to the target, then
                            ' deletes both intermediates.
                            Misc.copyFileWriteThrough(tempFilepath, connectionsFileLastBack)
                            Misc.copyFileWriteThrough(connectionsFileLastBack, ConnectionFileName)
                            File.Delete(connectionsFileLastBack)
                            File.Delete(tempFilepath)
                            ' The task dialog's "never show again" check box turns the exit prompt
                            ' off for future saves.
                            If cTaskDialog.VerificationChecked Then
                                My.Settings.CheckForConfigChangesOnExit = False
                            End If

                        ElseIf dlgrslt = DialogResult.Cancel Then
                            ' Cancel removes the temp file and returns False, so the caller can
                            ' treat the close as aborted.
                            File.Delete(tempFilepath)
                            Return False
                        End If
                    Else
                        ' Silent path: the target is rewritten only when Misc.FileEqual reports a
                        ' difference, so an unchanged tree leaves the connections file untouched.
                        Misc.copyFileWriteThrough(tempFilepath, connectionsFileLastBack)
                        If Not Misc.FileEqual(ConnectionFileName, connectionsFileLastBack) Then
                            Misc.copyFileWriteThrough(connectionsFileLastBack, ConnectionFileName)
                        End If
                        File.Delete(connectionsFileLastBack)
                        File.Delete(tempFilepath)
                    End If
                Else
                    ' Export 1: the XML string is gzipped into memory, Base64-encoded, encrypted
                    ' with the shared-file master password, and saved behind a header and a
                    ' fingerprint.
                    If export = 1 Then
                        Dim exportConnection As String = My.Resources.strExportConnectionString
                        Dim memStream As New MemoryStream()

                        ' Create a Compression Stream so that we can write GZIPed data

                        Dim zipStream As New System.IO.Compression.GZipStream(memStream, System.IO.Compression.CompressionMode.Compress)

                        ' Write the XML file into the Compression Stream, which will
                        ' in turn write to our MemoryStream
                        Dim sw As New StreamWriter(zipStream)
                        sw.Write(DecryptedXmlFileContent)
                        ' Closing the writer and the GZipStream flushes the compressed data into
                        ' memStream; ToArray is called only after both are closed, so the gzip
                        ' stream is complete.
                        sw.Close()
                        zipStream.Close()
                        ' Encrypt with M.P. and prepend the header
                        Dim encryptedBase64String As String = AesCrypt.EncryptWithMP(Convert.ToBase64String(memStream.ToArray()), AesCrypt.ConvertStringToSecureString(AesCrypt.DecryptCached(My.Settings.ConnectionsSharedFileMP)))
                        memStream.Close()


                        Dim hashProvider As New SHA256CryptoServiceProvider()
                        ' SHA-256 is computed over the encrypted bytes, not the text. Its 32 bytes
                        ' always encode to a 44-character Base64 string, so the fingerprint has a
                        ' fixed length between the header and the payload.
                        Dim fprint As Byte() = hashProvider.ComputeHash(Convert.FromBase64String(encryptedBase64String))
                        ' WriteAllText replaces any existing file at ConnectionFileName; the temp
                        ' file is unused in export modes and is just deleted.
                        System.IO.File.WriteAllText(ConnectionFileName, exportConnection + Convert.ToBase64String(fprint) + encryptedBase64String)
                        File.Delete(tempFilepath)
                    ElseIf export = 2 Then
                        ' Save unencrypted file...
                        System.IO.File.WriteAllText(ConnectionFileName, DecryptedXmlFileContent)
                        ' Export 2 writes the in-memory string directly; passwords inside it were
                        ' already blanked by SaveConnectionFields.
                        File.Delete(tempFilepath)
                    ElseIf export = 0 Then
                        ' Mode 0 outside app close behaves like the silent exit path: write
                        ' through a timestamped copy, and replace the target only when its content
                        ' differs.
                        Misc.copyFileWriteThrough(tempFilepath, connectionsFileLastBack)
                        If Not Misc.FileEqual(ConnectionFileName, connectionsFileLastBack) Then
                            Misc.copyFileWriteThrough(connectionsFileLastBack, ConnectionFileName)
                        End If
                        File.Delete(connectionsFileLastBack)
                        File.Delete(tempFilepath)
                    End If
                End If

                ' end backup**************
                Return True
            Catch ex As Exception
                ' Any failure while building or copying lands here; the method falls through to
                ' return False.
                MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strConnectionsSaveFailed & vbNewLine & ex.Message, False)
            End Try

            Return False
        End Function

        ''' <summary>
        ''' Depth-first recursion over a container's children; each child's element is fully written
        ''' before the next sibling, so the XML nesting mirrors the tree. Children are not filtered
        ''' by shared state, since that decision was made for the top-level node.
        ''' </summary>
        Private Sub SaveTreeView(ByVal treeNodes As TreeNodeCollection)
            Try
                For Each root As TreeNode In treeNodes
                    Dim contInfo As ContainerInfo
                    Dim conInfo As ConnectionInfo
                    ' Opens the Node element only for node type values 2 and 3; the Container and
                    ' Connection branches below each close one element and rely on this start
                    ' having been written.
                    If Node.GetNodeType(root) = 3 Or Node.GetNodeType(root) = 2 Then
                        Writer.WriteStartElement([Property].NODE)
                        WriterSecure.WriteStartElement([Property].NODE)
                        Writer.WriteAttributeString([Property].NAME, [Property].CONNECTIONVERSION, root.Text)
                        WriterSecure.WriteAttributeString([Property].NAME, [Property].CONNECTIONVERSION, root.Text)
                        Writer.WriteAttributeString([Property].TYPE, [Property].CONNECTIONVERSION, Node.GetNodeTypeString(Node.GetNodeType(root)))
                        WriterSecure.WriteAttributeString([Property].TYPE, [Property].CONNECTIONVERSION, Node.GetNodeTypeString(Node.GetNodeType(root)))
                    End If
                    ' As at the top level, container attributes come before the recursive call
                    ' because child elements end the attribute phase of the open element.
                    If (Node.GetNodeType(root) = TreeNodeType.Container) Then 'a container-node
                        contInfo = _containerList(root.Tag)
                        Writer.WriteAttributeString([Property].EXPANDED, [Property].CONNECTIONVERSION, CStr(contInfo.TreeNode.IsExpanded)) 'attrib
                        WriterSecure.WriteAttributeString([Property].EXPANDED, [Property].CONNECTIONVERSION, CStr(contInfo.TreeNode.IsExpanded)) 'attrib
                        Writer.WriteAttributeString([Property].TabPrefix, [Property].CONNECTIONVERSION, contInfo.TabPrefix)
                        WriterSecure.WriteAttributeString([Property].TabPrefix, [Property].CONNECTIONVERSION, contInfo.TabPrefix)
                        conInfo = contInfo.ConnectionInfo
                        ' Passing True writes no fields for containers; the call keeps the same
                        ' sequence as the top-level code.
                        SaveConnectionFields(conInfo, True) 'write fields
                        SaveTreeView(root.Nodes)
                        Writer.WriteEndElement() 'element
                        WriterSecure.WriteEndElement() 'element
                    End If
                    ' Connections are leaves: fields, then close.
                    If (Node.GetNodeType(root) = TreeNodeType.Connection) Then 'a connection-node
                        conInfo = _connectionList(root.Tag)
                        SaveConnectionFields(conInfo, False) 'write fields
                        Writer.WriteEndElement() 'element
                        WriterSecure.WriteEndElement() 'element
                    End If
                Next
            Catch ex As Exception
                ' Errors are logged and the loop stops, leaving the remaining siblings at this
                ' level unwritten.
                MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strConnectionsSaveTreeFailed & vbNewLine & ex.Message, True)
            End Try
        End Sub

        ''' <summary>
        ''' Writes one connection's settings as attributes on the currently open element; every
        ''' value goes to both writers in the same order. For containers (isContainer True) the
        ''' whole body is skipped.
        ''' </summary>
        Private Sub SaveConnectionFields(ByVal info As ConnectionInfo, Optional ByVal isContainer As Boolean = False)
            Try
                If Not isContainer Then
                    Writer.WriteAttributeString([Property].DESCRIPTION, [Property].CONNECTIONVERSION, info.Description)
                    WriterSecure.WriteAttributeString([Property].DESCRIPTION, [Property].CONNECTIONVERSION, info.Description)
                    Writer.WriteAttributeString([Property].USERNAME, [Property].CONNECTIONVERSION, info.Username)
                    WriterSecure.WriteAttributeString([Property].USERNAME, [Property].CONNECTIONVERSION, info.Username)

                    ' Password encoding depends on the mode: Base64 for the shared export (which
                    ' is encrypted as a whole afterwards), AesCrypt.EncryptCached for the local
                    ' file, and for plain export only values that Misc.isConnectionVariable
                    ' accepts are kept.
                    If export = 1 Then
                        Writer.WriteAttributeString([Property].PASSWORD, [Property].CONNECTIONVERSION, Misc.ToBase64(info.Password))
                        WriterSecure.WriteAttributeString([Property].PASSWORD, [Property].CONNECTIONVERSION, Misc.ToBase64(info.Password))
                    ElseIf export = 0 Then
                        Writer.WriteAttributeString([Property].PASSWORD, [Property].CONNECTIONVERSION, AesCrypt.EncryptCached(info.Password))
                        WriterSecure.WriteAttributeString([Property].PASSWORD, [Property].CONNECTIONVERSION, AesCrypt.EncryptCached(info.Password))
                    ElseIf export = 2 Then
                        If Misc.isConnectionVariable(info.Password) Then
                            Writer.WriteAttributeString([Property].PASSWORD, [Property].CONNECTIONVERSION, Misc.ToBase64(info.Password))
                            WriterSecure.WriteAttributeString([Property].PASSWORD, [Property].CONNECTIONVERSION, Misc.ToBase64(info.Password))
                        Else
                            ' In plain export a real password is replaced with
                            ' [Property].CONNECTIONVERSION, the same value passed as the namespace
                            ' argument everywhere, so the secret is not written.
                            Writer.WriteAttributeString([Property].PASSWORD, [Property].CONNECTIONVERSION, [Property].CONNECTIONVERSION)
                            WriterSecure.WriteAttributeString([Property].PASSWORD, [Property].CONNECTIONVERSION, [Property].CONNECTIONVERSION)
                        End If
                    End If

                    ' Key and certificate paths pass through Misc.getRelativeOrAbsolutePath once,
                    ' and both writers receive the same converted string.
                    Dim privateKeyAsString As String = Misc.getRelativeOrAbsolutePath(info.PrivateKey)
                    Writer.WriteAttributeString([Property].PRIVATEKEY, [Property].CONNECTIONVERSION, privateKeyAsString)
                    WriterSecure.WriteAttributeString([Property].PRIVATEKEY, [Property].CONNECTIONVERSION, privateKeyAsString)
                    Dim certAsString As String = Misc.getRelativeOrAbsolutePath(info.Certificate)
                    Writer.WriteAttributeString([Property].CERTIFICATE, [Property].CONNECTIONVERSION, certAsString)
                    WriterSecure.WriteAttributeString([Property].CERTIFICATE, [Property].CONNECTIONVERSION, certAsString)

                    Writer.WriteAttributeString([Property].HOSTNAME, [Property].CONNECTIONVERSION, info.Hostname)
                    WriterSecure.WriteAttributeString([Property].HOSTNAME, [Property].CONNECTIONVERSION, info.Hostname)
                    Writer.WriteAttributeString([Property].PORT, [Property].CONNECTIONVERSION, info.Port)
                    WriterSecure.WriteAttributeString([Property].PORT, [Property].CONNECTIONVERSION, info.Port)
                    ' Login directory, login commands, command line and environment color are
                    ' Base64-encoded with Misc.ToBase64, while most other fields are written as
                    ' their raw values.
                    Writer.WriteAttributeString([Property].LOGINDIR, [Property].CONNECTIONVERSION, Misc.ToBase64(info.LoginDir))
                    WriterSecure.WriteAttributeString([Property].LOGINDIR, [Property].CONNECTIONVERSION, Misc.ToBase64(info.LoginDir))
                    Writer.WriteAttributeString([Property].LOGINCOMMANDS, [Property].CONNECTIONVERSION, Misc.ToBase64(info.LoginCommands))
                    WriterSecure.WriteAttributeString([Property].LOGINCOMMANDS, [Property].CONNECTIONVERSION, Misc.ToBase64(info.LoginCommands))
                    Writer.WriteAttributeString([Property].CMDLINE, [Property].CONNECTIONVERSION, Misc.ToBase64(info.CmdLine))
                    WriterSecure.WriteAttributeString([Property].CMDLINE, [Property].CONNECTIONVERSION, Misc.ToBase64(info.CmdLine))
                    Writer.WriteAttributeString([Property].EnvironmentColor, [Property].CONNECTIONVERSION, Misc.ToBase64(info.EnvironmentColor))
                    WriterSecure.WriteAttributeString([Property].EnvironmentColor, [Property].CONNECTIONVERSION, Misc.ToBase64(info.EnvironmentColor))

                    ' Host, ID, type and launch-tool settings are written unchanged; LaunchToolB64
                    ' is passed through as stored, with no further encoding here.
                    Writer.WriteAttributeString([Property].LogicalHost, [Property].CONNECTIONVERSION, info.LogicalHost)
                    WriterSecure.WriteAttributeString([Property].LogicalHost, [Property].CONNECTIONVERSION, info.LogicalHost)
                    Writer.WriteAttributeString([Property].CustomId, [Property].CONNECTIONVERSION, info.CustomId)
                    WriterSecure.WriteAttributeString([Property].CustomId, [Property].CONNECTIONVERSION, info.CustomId)
                    Writer.WriteAttributeString([Property].CustomType, [Property].CONNECTIONVERSION, info.CustomType)
                    WriterSecure.WriteAttributeString([Property].CustomType, [Property].CONNECTIONVERSION, info.CustomType)
                    Writer.WriteAttributeString([Property].LaunchToolInternal, [Property].CONNECTIONVERSION, info.LaunchToolInternal)
                    WriterSecure.WriteAttributeString([Property].LaunchToolInternal, [Property].CONNECTIONVERSION, info.LaunchToolInternal)
                    Writer.WriteAttributeString([Property].LaunchTool, [Property].CONNECTIONVERSION, info.LaunchTool)
                    WriterSecure.WriteAttributeString([Property].LaunchTool, [Property].CONNECTIONVERSION, info.LaunchTool)
                    Writer.WriteAttributeString([Property].LaunchToolB64, [Property].CONNECTIONVERSION, info.LaunchToolB64)
                    WriterSecure.WriteAttributeString([Property].LaunchToolB64, [Property].CONNECTIONVERSION, info.LaunchToolB64)
                    Writer.WriteAttributeString([Property].LaunchToolVars, [Property].CONNECTIONVERSION, info.LaunchToolVars)
                    WriterSecure.WriteAttributeString([Property].LaunchToolVars, [Property].CONNECTIONVERSION, info.LaunchToolVars)
                    Writer.WriteAttributeString([Property].LaunchToolOpts, [Property].CONNECTIONVERSION, info.LaunchToolOpts)
                    WriterSecure.WriteAttributeString([Property].LaunchToolOpts, [Property].CONNECTIONVERSION, info.LaunchToolOpts)

                    Writer.WriteAttributeString([Property].CFProtocol, [Property].CONNECTIONVERSION, info.CFProtocol)
                    WriterSecure.WriteAttributeString([Property].CFProtocol, [Property].CONNECTIONVERSION, info.CFProtocol)
                    Writer.WriteAttributeString([Property].CfLogToFile, [Property].CONNECTIONVERSION, info.CfLogToFile)
                    WriterSecure.WriteAttributeString([Property].CfLogToFile, [Property].CONNECTIONVERSION, info.CfLogToFile)
                    Writer.WriteAttributeString([Property].CfLogLevel, [Property].CONNECTIONVERSION, info.CfLogLevel)
                    WriterSecure.WriteAttributeString([Property].CfLogLevel, [Property].CONNECTIONVERSION, info.CfLogLevel)
                    Writer.WriteAttributeString([Property].CfSftpPort, [Property].CONNECTIONVERSION, info.CfSftpPort)
                    WriterSecure.WriteAttributeString([Property].CfSftpPort, [Property].CONNECTIONVERSION, info.CfSftpPort)

                    Writer.WriteAttributeString([Property].SAllowAgentForwarding, [Property].CONNECTIONVERSION, info.SAllowAgentForwarding)
                    WriterSecure.WriteAttributeString([Property].SAllowAgentForwarding, [Property].CONNECTIONVERSION, info.SAllowAgentForwarding)
                    Writer.WriteAttributeString([Property].STerminalType, [Property].CONNECTIONVERSION, info.STerminalType)
                    WriterSecure.WriteAttributeString([Property].STerminalType, [Property].CONNECTIONVERSION, info.STerminalType)
                    Writer.WriteAttributeString([Property].SLogType, [Property].CONNECTIONVERSION, info.SLogType)
                    WriterSecure.WriteAttributeString([Property].SLogType, [Property].CONNECTIONVERSION, info.SLogType)
                    ' The log file name gets the same path conversion as the key and certificate
                    ' files.
                    Dim logFilePath As String = Misc.getRelativeOrAbsolutePath(info.SLogFileName)
                    Writer.WriteAttributeString([Property].SLogFile, [Property].CONNECTIONVERSION, logFilePath)
                    WriterSecure.WriteAttributeString([Property].SLogFile, [Property].CONNECTIONVERSION, logFilePath)
                    Writer.WriteAttributeString([Property].STCPKeepAlive, [Property].CONNECTIONVERSION, info.STCPKeepAlive)
                    WriterSecure.WriteAttributeString([Property].STCPKeepAlive, [Property].CONNECTIONVERSION, info.STCPKeepAlive)
                    Writer.WriteAttributeString([Property].SX11Forward, [Property].CONNECTIONVERSION, info.SX11Forward)
                    WriterSecure.WriteAttributeString([Property].SX11Forward, [Property].CONNECTIONVERSION, info.SX11Forward)
                    Writer.WriteAttributeString([Property].SScrollbar, [Property].CONNECTIONVERSION, info.SScrollbar)
                    WriterSecure.WriteAttributeString([Property].SScrollbar, [Property].CONNECTIONVERSION, info.SScrollbar)
                    Writer.WriteAttributeString([Property].SCustomSession, [Property].CONNECTIONVERSION, info.SCustomSession)
                    WriterSecure.WriteAttributeString([Property].SCustomSession, [Property].CONNECTIONVERSION, info.SCustomSession)
                    Writer.WriteAttributeString([Property].SConnectionSharing, [Property].CONNECTIONVERSION, info.SConnectionSharing)
                    WriterSecure.WriteAttributeString([Property].SConnectionSharing, [Property].CONNECTIONVERSION, info.SConnectionSharing)

                    ' Proxy settings follow the same attribute pattern as the main connection.
                    Writer.WriteAttributeString([Property].PSshProxy, [Property].CONNECTIONVERSION, info.PSshProxy)
                    WriterSecure.WriteAttributeString([Property].PSshProxy, [Property].CONNECTIONVERSION, info.PSshProxy)
                    Writer.WriteAttributeString([Property].PType, [Property].CONNECTIONVERSION, info.PType)
                    WriterSecure.WriteAttributeString([Property].PType, [Property].CONNECTIONVERSION, info.PType)
                    Writer.WriteAttributeString([Property].PHost, [Property].CONNECTIONVERSION, info.PHost)
                    WriterSecure.WriteAttributeString([Property].PHost, [Property].CONNECTIONVERSION, info.PHost)
                    Writer.WriteAttributeString([Property].PPort, [Property].CONNECTIONVERSION, info.PPort)
                    WriterSecure.WriteAttributeString([Property].PPort, [Property].CONNECTIONVERSION, info.PPort)
                    Writer.WriteAttributeString([Property].PUser, [Property].CONNECTIONVERSION, info.PUser)
                    WriterSecure.WriteAttributeString([Property].PUser, [Property].CONNECTIONVERSION, info.PUser)

                    ' Proxy password uses the same three-way mode rule as the main password above.
                    If export = 1 Then
                        Writer.WriteAttributeString([Property].PPass, [Property].CONNECTIONVERSION, Misc.ToBase64(info.PPassword))
                        WriterSecure.WriteAttributeString([Property].PPass, [Property].CONNECTIONVERSION, Misc.ToBase64(info.PPassword))
                    ElseIf export = 0 Then
                        Writer.WriteAttributeString([Property].PPass, [Property].CONNECTIONVERSION, AesCrypt.EncryptCached(info.PPassword))
                        WriterSecure.WriteAttributeString([Property].PPass, [Property].CONNECTIONVERSION, AesCrypt.EncryptCached(info.PPassword))
                    ElseIf export = 2 Then
                        If Misc.isConnectionVariable(info.PPassword) Then
                            Writer.WriteAttributeString([Property].PPass, [Property].CONNECTIONVERSION, Misc.ToBase64(info.PPassword))
                            WriterSecure.WriteAttributeString([Property].PPass, [Property].CONNECTIONVERSION, Misc.ToBase64(info.PPassword))
                        Else
                            Writer.WriteAttributeString([Property].PPass, [Property].CONNECTIONVERSION, [Property].CONNECTIONVERSION)
                            WriterSecure.WriteAttributeString([Property].PPass, [Property].CONNECTIONVERSION, [Property].CONNECTIONVERSION)
                        End If
                    End If

                    ' Proxy key and certificate paths are converted like the main ones.
                    Dim pPrivKeyAsString As String = Misc.getRelativeOrAbsolutePath(info.PPrivKey)
                    Writer.WriteAttributeString([Property].PPrivkey, [Property].CONNECTIONVERSION, pPrivKeyAsString)
                    WriterSecure.WriteAttributeString([Property].PPrivkey, [Property].CONNECTIONVERSION, pPrivKeyAsString)
                    Dim pCertAsString As String = Misc.getRelativeOrAbsolutePath(info.PCert)
                    Writer.WriteAttributeString([Property].PCert, [Property].CONNECTIONVERSION, pCertAsString)
                    WriterSecure.WriteAttributeString([Property].PCert, [Property].CONNECTIONVERSION, pCertAsString)

                    Writer.WriteAttributeString([Property].PTELNETCMD, [Property].CONNECTIONVERSION, info.PTelnetCmd)
                    WriterSecure.WriteAttributeString([Property].PTELNETCMD, [Property].CONNECTIONVERSION, info.PTelnetCmd)
                End If
            Catch ex As Exception
                ' A failure here is logged, and the remaining attributes of this connection are
                ' not written.
                MessageCollector.AddMessage(MsgClass.ErrorMsg, Language.strConnectionsSaveConnectionFieldsFailed & vbNewLine & ex.Message, True)
            End Try

        End Sub


        ''' <summary>
        ''' Returns True when the new XML differs from the connections file at the default path in a
        ''' way the user should be asked about, and False when the files match or no difference that
        ''' counts was found. Any error counts as a change.
        ''' </summary>
        Private Function PrepareSave(ByRef DecryptedXmlFileContent As String) As Boolean 'check for User-changes
            Try
                ' The comparison ignores comments, whitespace, namespaces and the XML declaration,
                ' so reformatting alone is not a difference.
                Dim WinMerge As XmlDiff = New XmlDiff(XmlDiffOptions.IgnoreComments Or XmlDiffOptions.IgnoreWhitespace Or XmlDiffOptions.IgnoreNamespaces Or XmlDiffOptions.IgnoreXmlDecl)
                Dim stringbuilder1 As New StringBuilder
                Dim leese As Boolean

                ' Reads the file at the default connections location, not ConnectionFileName, as
                ' the baseline for the diff.
                Dim reader As New StreamReader(Info.Connections.DefaultConnectionsPath & Path.DirectorySeparatorChar & Info.Connections.DefaultConnectionsFileName & Info.Connections.DefaultConnectionsFileExt)
                Dim neu As String = reader.ReadToEnd
                reader.Close()

                Dim readerc As New StringReader(neu)
                Dim readernew As New StringReader(DecryptedXmlFileContent)

                Dim xmlFilec As XmlReader = XmlReader.Create(readerc)
                Dim xmlFilenew As XmlReader = XmlReader.Create(readernew)
                Dim diffWriter As XmlWriter = XmlWriter.Create(New StringWriter(stringbuilder1))
                ' XmlDiff.Compare returns True when the documents are identical and writes a
                ' diffgram describing the differences into stringbuilder1.
                leese = WinMerge.Compare(xmlFilec, xmlFilenew, diffWriter)
                ' Starts by assuming there is nothing to save; only the checks below can clear it.
                Dim nochangesonlyexpandedstate As Boolean = True
                Dim affectedNodeNames As New List(Of String)
                If leese = False Then


                    Dim affectedNodes As New List(Of String)
                    ' The EXPANDED constant is the only entry in this exclusion list, so a changed
                    ' Node name attribute equal to it does not count as a change.
                    affectedNodes.Add([Property].EXPANDED)

                    Dim diffdoc As XDocument = XDocument.Parse(stringbuilder1.ToString()) 'transform diffs
                    ' Collects every diffgram element named Node, Connection or
                    ' ContainerConnection, comparing local names only so diffgram namespaces do
                    ' not matter.
                    Dim xElementsWithAttributes As List(Of XElement) = (From e In diffdoc.Descendants() Where (e.Name.LocalName.Equals([Property].NODE))).ToList()
                    xElementsWithAttributes.AddRange((From e In diffdoc.Descendants() Where (e.Name.LocalName.Equals([Property].CONNECTION))).ToList())
                    xElementsWithAttributes.AddRange((From e In diffdoc.Descendants() Where (e.Name.LocalName.Equals([Property].CONTAINERCONNECTION))).ToList())

                    For Each xElem As XElement In xElementsWithAttributes

                        Dim attributes As List(Of XAttribute) = (From ee In xElem.Attributes()).ToList()

                        ' A Node element in the diffgram counts as a change when one of its name
                        ' attributes, after [Property].ROOT is replaced, is not in the exclusion
                        ' list; a Connection or ContainerConnection element always counts.
                        If xElem.Name.LocalName.Equals([Property].NODE) Then 'Node?
                            '<Node Name="xyz"/>
                            For Each xAttr As XAttribute In attributes
                                ' The same Replace runs on every attribute value, but only name
                                ' attributes are checked below.
                                Dim attributename As String = xAttr.Value.Replace([Property].ROOT, [Property].CONNECTIONVERSION)
                                If xAttr.Name.LocalName.Equals([Property].NAME) Then 'change to non-root nodename
                                    If Not affectedNodes.Contains(attributename) Then
                                        If Not affectedNodeNames.Contains(attributename) Then affectedNodeNames.Add(attributename)
                                        nochangesonlyexpandedstate = False
                                    End If
                                End If
                            Next

                        ElseIf xElem.Name.LocalName.Equals([Property].CONNECTION) Or xElem.Name.LocalName.Equals([Property].CONTAINERCONNECTION) Then 'Connection? ContainerConnection?
                            '<Connection Name="xyz"/>
                            nochangesonlyexpandedstate = False
                        End If
                    Next
                End If
                ' Example: if the diff contains only Node elements whose names are all excluded,
                ' the flag stays True and no prompt is shown.
                If nochangesonlyexpandedstate Then Return False 'no changes to save
                Return True 'changes were detected!
            Catch ex As Exception
                ' A missing or unreadable baseline file lands here, and reporting a change makes
                ' the caller ask before overwriting.
                Return True
            End Try
        End Function


    End Class
End Namespace

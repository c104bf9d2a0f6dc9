' Reads a connections file and rebuilds the connection tree in the tree form from its XML.
' Connections chooses the source text. An own file is read as is. A shared file is either
' validated against the XSD schema or, when it starts with the shared header, checked against its
' embedded SHA-256 hash, AES-decrypted with the master password and gunzipped. LoadFromXML parses
' the text and hands the root element to the MyTreeView overload of AddNodeFromXML, which checks
' the root's membership attributes on own files, builds the top level and recurses through the
' TreeNode overload. Each element becomes a ConnectionInfo or ContainerInfo, built by
' AddConnectionInfoFromXML, added to ConnectionList or ContainerList and set as its tree node's
' Tag; membershipConfirmedCorrectly, set by the root pass before any child is read, decides how
' own passwords are decoded.
Imports System.IO
Imports System.Xml
Imports WinSSHTerm.Config
Imports WinSSHTerm.Config.Connections
Imports WinSSHTerm.Core
Imports WinSSHTerm.Core.Info
Imports WinSSHTerm.UI.Window
Imports WinSSHTerm.Tree


Namespace Config.Connections
    ''' <summary>
    ''' Holds the inputs and results of a load. ConnectionList and ContainerList must be assigned
    ''' before Connections or LoadFromXML runs, because nodes are added to them directly. Nothing in
    ''' this class clears them, so a second load adds to what is already there.
    ''' </summary>
    Public Class Load
        ''' <summary>
        ''' Parsed document of the last load; replaced on each LoadFromXML call.
        ''' </summary>
        Private xmlDoc As XmlDocument
        Private rootNode As TreeNode
        ''' <summary>
        ''' Stays 0 until the root element of an own file carries membership number 1, then becomes
        ''' 1. Nothing in this class sets it back to 0, so a reused instance keeps an earlier
        ''' result. AddConnectionInfoFromXML and the resave check at the end of the root pass read
        ''' it.
        ''' </summary>
        Private membershipConfirmedCorrectly As Integer
        ''' <summary>
        ''' Read by Connections, and loaded directly with XmlDocument.Load when LoadFromXML receives
        ''' the empty value.
        ''' </summary>
        Private _connectionFileName As String
        Private containerFileName As String
        Private _rootTreeNode As TreeNode
        Private _connectionList As ConnectionList
        Private _containerList As ContainerList

        Public Property ConnectionFileName() As String
            Get
                Return _connectionFileName
            End Get
            Set(value As String)
                _connectionFileName = value
            End Set
        End Property

        Public Property RootTreeNode() As TreeNode
            Get
                Return _rootTreeNode
            End Get
            Set(value As TreeNode)
                _rootTreeNode = value
            End Set
        End Property

        Public Property ConnectionList() As ConnectionList
            Get
                Return _connectionList
            End Get
            Set(value As ConnectionList)
                _connectionList = value
            End Set
        End Property

        Public Property ContainerList() As ContainerList
            Get
                Return _containerList
            End Get
            Set(value As ContainerList)
                _containerList = value
            End Set
        End Property

        ''' <summary>
        ''' Returns True once the tree is built. Returns False only when decrypting an encrypted
        ''' shared file yields an empty string. A missing master password, a hash mismatch, a failed
        ''' decryption or an invalid plain shared file each show a message box and then throw; read
        ''' and parse errors propagate too.
        ''' </summary>
        Public Function Connections(ByVal loadSharedConnections As Boolean) As Boolean
            Dim strToRead As String = Nothing
            If loadSharedConnections Then
                ' Shared file: read whole so that its first two characters can be tested for the
                ' encrypted-file header.
                Dim sr As New StreamReader(ConnectionFileName)
                Dim cryptString As String = sr.ReadToEnd
                sr.Close()
                ' Layout of an encrypted shared file: characters 0-1 are the header, 2-45 the
                ' stored hash, and from 46 on the Base64 ciphertext. Substring(0, 2) throws for a
                ' file shorter than two characters.
                If Text.RegularExpressions.Regex.IsMatch(cryptString.Substring(0, 2), StringTable.SharedFileHeaderPattern()) = True Then
                    ' The master password is kept encrypted in the settings. An empty result means
                    ' none is set, so the load stops before any decryption is tried.
                    If String.IsNullOrEmpty(Tools.AesCrypt.DecryptCached(My.Settings.ConnectionsSharedFileMP)) Then
                        MsgBox(String.Format(StringTable.MsgNoSharedFilePassword()), MsgBoxStyle.Critical)
                        Throw New Exception
                    End If
                    ' A SHA-256 digest is 32 bytes, which Base64 writes as 44 characters (11
                    ' groups of 4, the last padded with one =). Hence the fixed length 44, and the
                    ' ciphertext starts at 2 + 44 = 46.
                    Dim cryptSHA256Read As String = cryptString.Substring(2, 44)
                    Dim cryptStringWithoutHash As String = cryptString.Substring(46)
                    'check hash
                    Dim SHA256 As New Security.Cryptography.SHA256CryptoServiceProvider
                    ' The hash covers the decoded ciphertext bytes, not the Base64 text. It is
                    ' re-encoded to Base64 and compared ordinally with the stored value, so any
                    ' change to payload or hash stops the load before decryption. Ciphertext that
                    ' is not valid Base64 makes FromBase64String throw.
                    If Not Convert.ToBase64String(SHA256.ComputeHash(Convert.FromBase64String(cryptStringWithoutHash))).Equals(cryptSHA256Read) Then
                        Throw New Exception(StringTable.MsgSharedFileHashMismatch())
                    End If
                    Dim strToConvert As String
                    Try
                        ' The cached master password is decrypted again and turned into a
                        ' SecureString for DecryptWithMP. Any failure is replaced by a message box
                        ' and a plain exception, so the original error is not passed on.
                        strToConvert = Tools.AesCrypt.DecryptWithMP(cryptStringWithoutHash, Tools.AesCrypt.ConvertStringToSecureString(Tools.AesCrypt.DecryptCached(My.Settings.ConnectionsSharedFileMP)))
                    Catch ex As Exception
                        MsgBox(String.Format(StringTable.MsgSharedFileDecryptFailed()), MsgBoxStyle.Critical)
                        Throw New Exception
                    End Try
                    ' Returning False here skips LoadFromXML and leaves
                    ' My.Application.ConnectionsFileName unchanged.
                    If String.IsNullOrEmpty(strToConvert) Then
                        Return False
                    Else
                        ' The decrypted text is Base64 of GZip-compressed XML: it is decoded to
                        ' bytes, decompressed and read as text. The streams are closed in order:
                        ' reader, GZip stream, then memory stream.
                        Dim streamMemoryCompressed As New System.IO.MemoryStream(System.Convert.FromBase64String(strToConvert))
                        Dim streamGZip As New System.IO.Compression.GZipStream(streamMemoryCompressed,
                                                                               System.IO.Compression.CompressionMode.Decompress)
                        Dim m As New StreamReader(streamGZip)
                        strToRead = m.ReadToEnd
                        m.Close()
                        streamGZip.Close()
                        streamMemoryCompressed.Close()
                    End If
                Else
                    ' A shared file without the header is plain XML. Only this path validates
                    ' against the XSD schema; the encrypted path relies on the hash, and own files
                    ' are not validated here.
                    strToRead = cryptString
                    'validate xml file
                    Dim result As String = Tools.Misc.validateXmlWithXsdSchema(strToRead, Core.Info.Connections.XsdSchemaString)
                    ' A non-Nothing result is appended to the invalid-XML message, and the load is
                    ' aborted.
                    If result IsNot Nothing Then
                        MsgBox(StringTable.MsgInvalidConnectionsXml() & result, MsgBoxStyle.Critical)
                        Throw New Exception
                    End If
                End If
            Else
                ' Own connections file: read as is; its membership attributes are checked later,
                ' in the root pass of AddNodeFromXML.
                Dim sr As New StreamReader(ConnectionFileName)
                strToRead = sr.ReadToEnd
                sr.Close()
            End If
            ' Any exception from building the tree propagates, so the file name below is recorded
            ' only for a completed load.
            LoadFromXML(strToRead, loadSharedConnections)
            My.Application.ConnectionsFileName = ConnectionFileName
            Return True
        End Function

        ''' <summary>
        ''' Parses cons, or reloads ConnectionFileName from disk when cons equals
        ''' StringTable.EmptyValue(). It then fills the tree view, expands the saved containers and
        ''' refreshes the form. Exceptions are rethrown unchanged to the caller.
        ''' </summary>
        Public Sub LoadFromXML(ByVal cons As String, ByVal loadSharedConnections As Boolean)
            Try
                xmlDoc = New XmlDocument
                If cons <> StringTable.EmptyValue() Then
                    xmlDoc.LoadXml(cons)
                Else
                    xmlDoc.Load(_connectionFileName)
                End If
                ' BeginUpdate holds off redraws while many nodes are added. EndUpdate is always
                ' reached once BeginUpdate has run.
                Core.Runtime.Windows.treeForm.tvConnections.BeginUpdate()
                ' The tree view argument selects the overload taking MyTreeView, which runs only
                ' for the document element and does the membership check before recursing through
                ' the TreeNode overload.
                Try
                    'START
                    AddNodeFromXML(xmlDoc.DocumentElement, Core.Runtime.Windows.treeForm.tvConnections,
                                                     loadSharedConnections)
                    'recursieve deels uitklappen
                    For Each ContainerInfo As ContainerInfo In ContainerList
                        ' Expansion runs after the whole tree exists, so every container's
                        ' TreeNode is in place. It stays inside BeginUpdate, so the tree is
                        ' redrawn once, at EndUpdate.
                        If ContainerInfo.IsExpanded Then
                            ContainerInfo.TreeNode.Expand()
                        End If
                    Next
                    'EINDE
                Finally
                    Core.Runtime.Windows.treeForm.tvConnections.EndUpdate()
                End Try
                ' Runs after EndUpdate, when the tree view holds the complete tree.
                Core.Runtime.Windows.treeForm.InitialRefresh()
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Root pass, used only for the document element. For an own file it first checks the
        ''' root's membership attributes and may end the process. Each child element then becomes a
        ''' top-level node and its subtree is built by the TreeNode overload. A root with no child
        ''' nodes adds nothing. At the end, an own file without confirmed membership is saved again
        ''' at once.
        ''' </summary>
        Private Sub AddNodeFromXML(ByRef parentXmlNode As XmlNode, ByRef parentTreeNode As MyTreeView,
                                   Optional ByVal loadSharedConnections As Boolean = False)
            'start by adding child nodes recursive
            If parentXmlNode.HasChildNodes Then 'one or more sub items
                If Not loadSharedConnections Then
                    'check for membership type (check it completely by-hand... don't trust any info of the .xml file)
                    Dim invalidMembershipNode As Boolean = False
                    ' A root without attributes, or any exception while reading them (from
                    ' stringToInt or DecryptCached as well), counts as invalid. A message is shown
                    ' and the process ends with exit code 4.
                    If parentXmlNode.Attributes.Count > 0 Then
                        Try
                            ' Stays -1 when the attribute is absent. Only the value 1 confirms
                            ' membership; any other number leaves the field at 0.
                            Dim membershipNumber As Integer = -1
                            If parentXmlNode.Attributes(StringTable.AttrMembershipNumber()) IsNot Nothing Then
                                membershipNumber = Tools.Misc.stringToInt(parentXmlNode.Attributes(StringTable.AttrMembershipNumber()).Value.Trim())
                            End If
                            Dim membershipString As String = StringTable.EmptyValue()
                            If parentXmlNode.Attributes(StringTable.AttrMembershipKey()) IsNot Nothing Then
                                membershipString = parentXmlNode.Attributes(StringTable.AttrMembershipKey()).Value.Trim()
                            End If
                            ' The field is set to 1 before the key is checked. Example: number 1
                            ' with a key decrypting to MembershipPlainText passes without a
                            ' prompt. Number 1 with a key decrypting to other text asks OK/Cancel;
                            ' anything but OK ends the process with exit code 3. A key equal to
                            ' the empty value is not decrypted at all.
                            If membershipNumber = 1 Then
                                membershipConfirmedCorrectly = 1
                                Dim plainText As String = StringTable.MembershipPlainText()
                                If membershipString <> StringTable.EmptyValue() AndAlso Tools.AesCrypt.DecryptCached(membershipString) <> plainText AndAlso MsgBoxResult.Ok <> MsgBox(StringTable.MsgMembershipMismatch(), MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical) Then
                                    Environment.Exit(3)
                                End If
                            End If
                        Catch ex As Exception
                            invalidMembershipNode = True
                        End Try
                    Else
                        invalidMembershipNode = True
                    End If
                    If invalidMembershipNode Then
                        MsgBox(StringTable.MsgInvalidMembership(), MsgBoxStyle.Critical)
                        Environment.Exit(4)
                    End If
                End If
                ' Every child node must be an element with name and type attributes; a missing one
                ' raises a NullReferenceException, which this overload does not catch.
                For Each loopChildXmlNode As XmlNode In parentXmlNode.ChildNodes
                    ' The tree node is added before its type is known. An element of neither type
                    ' still appears, with no Tag, and at this level its children are not read.
                    Dim newChildTreeNode As TreeNode = New TreeNode(loopChildXmlNode.Attributes(StringTable.AttrName()).Value)
                    parentTreeNode.Nodes.Add(newChildTreeNode)
                    If Node.GetNodeTypeFromString(loopChildXmlNode.Attributes(StringTable.AttrType()).Value) = NodeType.Connection Then
                        ' Counts each connection node loaded; nothing here resets the count.
                        My.Application.amountOfConnectionNodes += 1
                        Dim newNodeInfo As ConnectionInfo = AddConnectionInfoFromXML(loopChildXmlNode, False,
                                                                                     loadSharedConnections)
                        If loadSharedConnections Then
                            newNodeInfo.IsSharedConnection = True
                        End If
                        newNodeInfo.TreeNode = newChildTreeNode
                        ' Top-level connections have no enclosing container.
                        newNodeInfo.Parent = Nothing
                        ConnectionList.Add(newNodeInfo)
                        newChildTreeNode.Tag = newNodeInfo
                        If loadSharedConnections Then
                            ' Shared and own items use different image indexes. SelectedImageIndex
                            ' is set as well, so the icon stays the same when the node is
                            ' selected.
                            newChildTreeNode.ImageIndex = 6
                            newChildTreeNode.SelectedImageIndex = 6
                        Else
                            newChildTreeNode.ImageIndex = 3
                            newChildTreeNode.SelectedImageIndex = 3
                        End If
                        ' A TreeNode plus Nothing selects the TreeNode overload with no enclosing
                        ' container, so connections nested only under connections also get Parent
                        ' Nothing.
                        AddNodeFromXML(loopChildXmlNode, newChildTreeNode, Nothing, loadSharedConnections)
                    ElseIf Node.GetNodeTypeFromString(loopChildXmlNode.Attributes(StringTable.AttrType()).Value) = NodeType.Container Then
                        Dim newNodeInfo As New ContainerInfo
                        newNodeInfo.Parent = Nothing
                        newNodeInfo.TreeNode = newChildTreeNode
                        newNodeInfo.Name = loopChildXmlNode.Attributes(StringTable.AttrName()).Value
                        ' At this level both ValueTrue and ValueTrueAlternative count as expanded;
                        ' Or evaluates both comparisons. The attribute must be present, otherwise
                        ' a NullReferenceException is raised.
                        If loopChildXmlNode.Attributes(StringTable.AttrExpanded()).Value = StringTable.ValueTrue() Or loopChildXmlNode.Attributes(StringTable.AttrExpanded()).Value = StringTable.ValueTrueAlternative() Then
                            newNodeInfo.IsExpanded = True
                        Else
                            newNodeInfo.IsExpanded = False
                        End If
                        If loopChildXmlNode.Attributes(StringTable.AttrTabPrefix()) IsNot Nothing Then
                            newNodeInfo.TabPrefix = loopChildXmlNode.Attributes(StringTable.AttrTabPrefix()).Value
                        End If
                        ' Containers get a ConnectionInfo too, built with isContainerInfo True, so
                        ' only the name is read. It points back to the container through Parent
                        ' and is marked IsContainer.
                        Dim newConnectionInfo As ConnectionInfo = AddConnectionInfoFromXML(loopChildXmlNode, True,
                                                                                           loadSharedConnections)
                        If loadSharedConnections Then
                            newConnectionInfo.IsSharedConnection = True
                        End If
                        newConnectionInfo.Parent = newNodeInfo
                        newConnectionInfo.IsContainer = True
                        newNodeInfo.ConnectionInfo = newConnectionInfo
                        ContainerList.Add(newNodeInfo)
                        newChildTreeNode.Tag = newNodeInfo
                        If loadSharedConnections Then
                            newChildTreeNode.ImageIndex = 4
                            newChildTreeNode.SelectedImageIndex = 4
                        Else
                            newChildTreeNode.ImageIndex = 1
                            newChildTreeNode.SelectedImageIndex = 1
                        End If
                        ' Recursing with newNodeInfo makes this container the parent of the
                        ' connections directly below it.
                        AddNodeFromXML(loopChildXmlNode, newChildTreeNode, newNodeInfo, loadSharedConnections)
                    End If
                Next
                ' Reached after the whole tree is built. For an own file whose root confirmed no
                ' membership, SaveConnections(True, True) runs and the user is told the file and
                ' key file names. The passwords of that file were read as Base64 because the field
                ' was 0.
                If Not loadSharedConnections And (membershipConfirmedCorrectly = 0) Then
                    'no membership connfirmed and so the .xml file must have been tampered with or recovered... do save all now!!
                    Core.Runtime.SaveConnections(True, True)
                    MsgBox(StringTable.MsgConnectionsResavedStart() & Core.Info.Connections.DefaultConnectionsPath & StringTable.MsgConnectionsResavedMiddle() & Core.Info.Settings.KeyFileName & StringTable.MsgConnectionsResavedEnd(),
                           MsgBoxStyle.Information)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Recursive pass for every level below the top. parentNodeInfo is the nearest enclosing
        ''' container, Nothing when there is none. It is passed down unchanged through connections
        ''' and replaced by each container found. Unlike the root pass, this pass recurses into
        ''' every child whatever its type, and rethrows any exception unchanged.
        ''' </summary>
        Private Sub AddNodeFromXML(ByRef parentXmlNode As XmlNode, ByRef parentTreeNode As TreeNode,
                                   Optional ByVal parentNodeInfo As ContainerInfo = Nothing,
                                   Optional ByVal loadSharedConnections As Boolean = False)
            Try
                If parentXmlNode.HasChildNodes Then 'one or more sub items
                    For Each loopChildXmlNode As XmlNode In parentXmlNode.ChildNodes
                        Dim newChildTreeNode As New TreeNode(loopChildXmlNode.Attributes(StringTable.AttrName()).Value)
                        parentTreeNode.Nodes.Add(newChildTreeNode)
                        ' Starts as the enclosing container. If this child is a container it is
                        ' replaced below, so the recursive call at the end hands the right parent
                        ' to this child's own children.
                        Dim newParentNodeInfo As ContainerInfo = parentNodeInfo 'save for using parent container info below
                        If Node.GetNodeTypeFromString(loopChildXmlNode.Attributes(StringTable.AttrType()).Value) = NodeType.Connection Then
                            My.Application.amountOfConnectionNodes += 1
                            Dim newNodeInfo As ConnectionInfo = AddConnectionInfoFromXML(loopChildXmlNode, False,
                                                                                         loadSharedConnections)
                            If loadSharedConnections Then
                                newNodeInfo.IsSharedConnection = True
                            End If
                            newNodeInfo.TreeNode = newChildTreeNode
                            ' The nearest enclosing container passed down. Example: container A >
                            ' connection X > connection Y gives both X and Y the Parent A.
                            newNodeInfo.Parent = newParentNodeInfo
                            ConnectionList.Add(newNodeInfo)
                            newChildTreeNode.Tag = newNodeInfo
                            If loadSharedConnections Then
                                newChildTreeNode.ImageIndex = 6
                                newChildTreeNode.SelectedImageIndex = 6
                            Else
                                newChildTreeNode.ImageIndex = 3
                                newChildTreeNode.SelectedImageIndex = 3
                            End If
                        ElseIf Node.GetNodeTypeFromString(loopChildXmlNode.Attributes(StringTable.AttrType()).Value) = NodeType.Container Then
                            Dim newNodeInfo As New ContainerInfo
                            ' A container's parent comes from the tree, not from parentNodeInfo.
                            ' It is the parent tree node's Tag, but only when Node.GetNodeType
                            ' reports that node as a container; under a connection it stays unset.
                            ' Example: root > container A > container B > connection C. The root
                            ' pass gives A Parent Nothing and recurses with A. Here B finds its
                            ' tree parent A is a container and takes A, then recursion passes B,
                            ' so C gets Parent B.
                            If newChildTreeNode.Parent IsNot Nothing Then
                                If Node.GetNodeType(newChildTreeNode.Parent) = NodeType.Container Then
                                    newNodeInfo.Parent = newChildTreeNode.Parent.Tag
                                End If
                            End If
                            newParentNodeInfo = newNodeInfo
                            newNodeInfo.TreeNode = newChildTreeNode
                            newNodeInfo.Name = loopChildXmlNode.Attributes(StringTable.AttrName()).Value
                            ' Here only ValueTrue counts as expanded; ValueTrueAlternative,
                            ' accepted at the top level, reads as collapsed below it.
                            If loopChildXmlNode.Attributes(StringTable.AttrExpanded()).Value = StringTable.ValueTrue() Then
                                newNodeInfo.IsExpanded = True
                            Else
                                newNodeInfo.IsExpanded = False
                            End If
                            If loopChildXmlNode.Attributes(StringTable.AttrTabPrefix()) IsNot Nothing Then
                                newNodeInfo.TabPrefix = loopChildXmlNode.Attributes(StringTable.AttrTabPrefix()).Value
                            End If
                            Dim newConnectionInfo As ConnectionInfo = AddConnectionInfoFromXML(loopChildXmlNode, True,
                                                                                               loadSharedConnections)
                            If loadSharedConnections Then
                                newConnectionInfo.IsSharedConnection = True
                            End If
                            newConnectionInfo.Parent = newNodeInfo
                            newConnectionInfo.IsContainer = True
                            newNodeInfo.ConnectionInfo = newConnectionInfo
                            ContainerList.Add(newNodeInfo)
                            newChildTreeNode.Tag = newNodeInfo
                            If loadSharedConnections Then
                                newChildTreeNode.ImageIndex = 4
                                newChildTreeNode.SelectedImageIndex = 4
                            Else
                                newChildTreeNode.ImageIndex = 1
                                newChildTreeNode.SelectedImageIndex = 1
                            End If
                        End If
                        ' Runs for connections, containers and elements of any other type alike.
                        AddNodeFromXML(loopChildXmlNode, newChildTreeNode, newParentNodeInfo, loadSharedConnections)
                    Next
                End If
            Catch ex As Exception
                Throw
            End Try
        End Sub


        ''' <summary>
        ''' Builds a ConnectionInfo from whichever attributes are present; absent ones keep the new
        ''' object's values. Containers get only the name. An exception inside the Try stops the
        ''' filling and the partly filled object is still returned, so a bad attribute does not
        ''' abort the load from here.
        ''' </summary>
        Private Function AddConnectionInfoFromXML(ByVal node As XmlNode, Optional ByVal isContainerInfo As Boolean = False,
                                                  Optional ByVal isSharedConnection As Boolean = False) As ConnectionInfo
            Dim NewConnectionInfo As New ConnectionInfo
            Try
                Dim tempNode = node
                If tempNode.Attributes(StringTable.AttrName()) IsNot Nothing Then NewConnectionInfo.Name = tempNode.Attributes(StringTable.AttrName()).Value
                If Not isContainerInfo Then
                    If tempNode.Attributes(StringTable.AttrDescription()) IsNot Nothing Then NewConnectionInfo.Description = tempNode.Attributes(StringTable.AttrDescription()).Value
                    If tempNode.Attributes(StringTable.AttrHostname()) IsNot Nothing Then NewConnectionInfo.Hostname = tempNode.Attributes(StringTable.AttrHostname()).Value
                    If tempNode.Attributes(StringTable.AttrUsername()) IsNot Nothing Then NewConnectionInfo.Username = tempNode.Attributes(StringTable.AttrUsername()).Value
                    ' Password decoding depends on the source. Shared files, and own files without
                    ' confirmed membership, hold Base64. Own files with confirmed membership hold
                    ' AES text for DecryptCached. The root pass sets the field before any child is
                    ' read, so all connections of one file are decoded the same way.
                    If Not isSharedConnection Then
                        If membershipConfirmedCorrectly = 0 Then
                            If tempNode.Attributes(StringTable.AttrPassword()) IsNot Nothing Then NewConnectionInfo.Password = Tools.Misc.FromBase64(tempNode.Attributes(StringTable.AttrPassword()).Value)
                        Else
                            If tempNode.Attributes(StringTable.AttrPassword()) IsNot Nothing Then NewConnectionInfo.Password = Tools.AesCrypt.DecryptCached(tempNode.Attributes(StringTable.AttrPassword()).Value)
                        End If
                    Else
                        If tempNode.Attributes(StringTable.AttrPassword()) IsNot Nothing Then NewConnectionInfo.Password = Tools.Misc.FromBase64(tempNode.Attributes(StringTable.AttrPassword()).Value)
                    End If
                    If tempNode.Attributes(StringTable.AttrPort()) IsNot Nothing Then NewConnectionInfo.Port = tempNode.Attributes(StringTable.AttrPort()).Value
                    '-> open private key? need info!
                    If tempNode.Attributes(StringTable.AttrPrivateKey()) IsNot Nothing Then NewConnectionInfo.PrivateKey = tempNode.Attributes(StringTable.AttrPrivateKey()).Value
                    If tempNode.Attributes(StringTable.AttrCertificate()) IsNot Nothing Then NewConnectionInfo.Certificate = tempNode.Attributes(StringTable.AttrCertificate()).Value
                    ' These four values are stored Base64-encoded in every file type and decoded
                    ' here.
                    If tempNode.Attributes(StringTable.AttrLoginDir()) IsNot Nothing Then NewConnectionInfo.LoginDir = Tools.Misc.FromBase64(tempNode.Attributes(StringTable.AttrLoginDir()).Value)
                    If tempNode.Attributes(StringTable.AttrLoginCommands()) IsNot Nothing Then NewConnectionInfo.LoginCommands = Tools.Misc.FromBase64(tempNode.Attributes(StringTable.AttrLoginCommands()).Value)
                    If tempNode.Attributes(StringTable.AttrCmdLine()) IsNot Nothing Then NewConnectionInfo.CmdLine = Tools.Misc.FromBase64(tempNode.Attributes(StringTable.AttrCmdLine()).Value)
                    If tempNode.Attributes(StringTable.AttrEnvironmentColor()) IsNot Nothing Then NewConnectionInfo.EnvironmentColor = Tools.Misc.FromBase64(tempNode.Attributes(StringTable.AttrEnvironmentColor()).Value)
                    If tempNode.Attributes(StringTable.AttrLogicalHost()) IsNot Nothing Then NewConnectionInfo.LogicalHost = tempNode.Attributes(StringTable.AttrLogicalHost()).Value
                    If (tempNode.Attributes(StringTable.AttrCustomId()) IsNot Nothing) Then NewConnectionInfo.CustomId = tempNode.Attributes(StringTable.AttrCustomId()).Value
                    If tempNode.Attributes(StringTable.AttrCustomType()) IsNot Nothing Then NewConnectionInfo.CustomType = tempNode.Attributes(StringTable.AttrCustomType()).Value
                    ' Taken only when the value matches an entry of
                    ' LaunchTool.LaunchToolsInternalStringArray. An unknown value is ignored and
                    ' the property keeps its value.
                    If (tempNode.Attributes(StringTable.AttrLaunchToolInternal()) IsNot Nothing) AndAlso (Array.Exists(LaunchTool.LaunchToolsInternalStringArray, Function(lti) lti = tempNode.Attributes(StringTable.AttrLaunchToolInternal()).Value)) Then NewConnectionInfo.LaunchToolInternal = tempNode.Attributes(StringTable.AttrLaunchToolInternal()).Value
                    If tempNode.Attributes(StringTable.AttrLaunchTool()) IsNot Nothing Then NewConnectionInfo.LaunchTool = tempNode.Attributes(StringTable.AttrLaunchTool()).Value
                    If tempNode.Attributes(StringTable.AttrLaunchToolVars()) IsNot Nothing Then NewConnectionInfo.LaunchToolVars = tempNode.Attributes(StringTable.AttrLaunchToolVars()).Value
                    If tempNode.Attributes(StringTable.AttrLaunchToolOpts()) IsNot Nothing Then NewConnectionInfo.LaunchToolOpts = tempNode.Attributes(StringTable.AttrLaunchToolOpts()).Value
                    If tempNode.Attributes(StringTable.AttrLaunchToolB64()) IsNot Nothing Then NewConnectionInfo.LaunchToolB64 = tempNode.Attributes(StringTable.AttrLaunchToolB64()).Value
                    'CF specific
                    If tempNode.Attributes(StringTable.AttrCFProtocol()) IsNot Nothing Then NewConnectionInfo.CFProtocol = tempNode.Attributes(StringTable.AttrCFProtocol()).Value
                    If tempNode.Attributes(StringTable.AttrCfLogToFile()) IsNot Nothing Then NewConnectionInfo.CfLogToFile = tempNode.Attributes(StringTable.AttrCfLogToFile()).Value
                    If tempNode.Attributes(StringTable.AttrCfLogLevel()) IsNot Nothing Then NewConnectionInfo.CfLogLevel = tempNode.Attributes(StringTable.AttrCfLogLevel()).Value
                    If tempNode.Attributes(StringTable.AttrCfSftpPort()) IsNot Nothing Then NewConnectionInfo.CfSftpPort = tempNode.Attributes(StringTable.AttrCfSftpPort()).Value
                    'S specific
                    If tempNode.Attributes(StringTable.AttrSAllowAgentForwarding()) IsNot Nothing Then NewConnectionInfo.SAllowAgentForwarding = tempNode.Attributes(StringTable.AttrSAllowAgentForwarding()).Value
                    If tempNode.Attributes(StringTable.AttrSTerminalType()) IsNot Nothing Then NewConnectionInfo.STerminalType = tempNode.Attributes(StringTable.AttrSTerminalType()).Value
                    If tempNode.Attributes(StringTable.AttrSLogType()) IsNot Nothing Then NewConnectionInfo.SLogType = tempNode.Attributes(StringTable.AttrSLogType()).Value
                    If tempNode.Attributes(StringTable.AttrSLogFileName()) IsNot Nothing Then NewConnectionInfo.SLogFileName = tempNode.Attributes(StringTable.AttrSLogFileName()).Value
                    If tempNode.Attributes(StringTable.AttrSTCPKeepAlive()) IsNot Nothing Then NewConnectionInfo.STCPKeepAlive = tempNode.Attributes(StringTable.AttrSTCPKeepAlive()).Value
                    If tempNode.Attributes(StringTable.AttrSX11Forward()) IsNot Nothing Then NewConnectionInfo.SX11Forward = tempNode.Attributes(StringTable.AttrSX11Forward()).Value
                    If tempNode.Attributes(StringTable.AttrSScrollbar()) IsNot Nothing Then NewConnectionInfo.SScrollbar = tempNode.Attributes(StringTable.AttrSScrollbar()).Value
                    If tempNode.Attributes(StringTable.AttrSCustomSession()) IsNot Nothing Then NewConnectionInfo.SCustomSession = tempNode.Attributes(StringTable.AttrSCustomSession()).Value
                    If tempNode.Attributes(StringTable.AttrSConnectionSharing()) IsNot Nothing Then NewConnectionInfo.SConnectionSharing = tempNode.Attributes(StringTable.AttrSConnectionSharing()).Value
                    'P specific
                    If tempNode.Attributes(StringTable.AttrPSshProxy()) IsNot Nothing Then NewConnectionInfo.PSshProxy = tempNode.Attributes(StringTable.AttrPSshProxy()).Value
                    If tempNode.Attributes(StringTable.AttrPType()) IsNot Nothing Then NewConnectionInfo.PType = tempNode.Attributes(StringTable.AttrPType()).Value
                    If tempNode.Attributes(StringTable.AttrPHost()) IsNot Nothing Then NewConnectionInfo.PHost = tempNode.Attributes(StringTable.AttrPHost()).Value
                    If tempNode.Attributes(StringTable.AttrPPort()) IsNot Nothing Then NewConnectionInfo.PPort = tempNode.Attributes(StringTable.AttrPPort()).Value
                    If tempNode.Attributes(StringTable.AttrPUser()) IsNot Nothing Then NewConnectionInfo.PUser = tempNode.Attributes(StringTable.AttrPUser()).Value
                    ' The proxy password follows only the shared flag: Base64 in shared files,
                    ' DecryptCached otherwise, whatever the membership field holds.
                    If isSharedConnection Then
                        If tempNode.Attributes(StringTable.AttrPPassword()) IsNot Nothing Then NewConnectionInfo.PPassword = Tools.Misc.FromBase64(tempNode.Attributes(StringTable.AttrPPassword()).Value)
                    Else
                        If tempNode.Attributes(StringTable.AttrPPassword()) IsNot Nothing Then NewConnectionInfo.PPassword = Tools.AesCrypt.DecryptCached(tempNode.Attributes(StringTable.AttrPPassword()).Value)
                    End If
                    If tempNode.Attributes(StringTable.AttrPPrivKey()) IsNot Nothing Then NewConnectionInfo.PPrivKey = tempNode.Attributes(StringTable.AttrPPrivKey()).Value
                    If tempNode.Attributes(StringTable.AttrPCert()) IsNot Nothing Then NewConnectionInfo.PCert = tempNode.Attributes(StringTable.AttrPCert()).Value
                    'T specific
                    If tempNode.Attributes(StringTable.AttrPTelnetCmd()) IsNot Nothing Then NewConnectionInfo.PTelnetCmd = tempNode.Attributes(StringTable.AttrPTelnetCmd()).Value
                End If
            Catch ex As Exception
            End Try
            ' Returned even when reading stopped early, so the callers always get an object to
            ' link into the tree.
            Return NewConnectionInfo
        End Function
    End Class
End Namespace

Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Net
Imports System.Security
Imports System.Windows.Forms
Imports System.Xml
Imports WinSSHTerm.Core
Imports WinSSHTerm.Tools
Imports TreeNodeHelper = WinSSHTerm.Tree.Node

''' <summary>
''' The connections tree, the connections file, the master password, shared connections
''' and backups, through the program's own classes. Each test works on a tree window of its own
''' and puts the program's tree window back afterwards.
''' </summary>
Public Class ConnectionsTests
    Implements IDisposable

    ''' <summary>
    ''' Field initializers run before the constructor body. These three therefore capture the
    ''' program's own tree window, tree view and config panel before NewTree replaces them, and
    ''' Dispose puts them back.
    ''' </summary>
    Private ReadOnly oldTreeForm As UI.Window.Tree = Runtime.Windows.treeForm
    Private ReadOnly oldTreeView As MyTreeView = TreeNodeHelper.TreeView
    Private ReadOnly oldConfigPanel As WeifenLuo.WinFormsUI.Docking.DockContent = Runtime.Windows.configPanel
    ''' <summary>
    ''' This is the tree window of the running test. NewTree swaps it for a fresh one in the middle
    ''' of a test to act as a restart.
    ''' </summary>
    Private tree As UI.Window.Tree
    ''' <summary>
    ''' This is the program's shared default settings object. Tests change its shared-file settings
    ''' in place, and Dispose resets only ConnectionsSharedFileEnabled.
    ''' </summary>
    Private ReadOnly Settings As WinSSHTerm.My.MySettings = WinSSHTerm.My.MySettings.Default

    Public Sub New()
        ' Save names the root element after My.Application.Info.Title; under the test runner that
        ' is the runner's title (with spaces, no XML name), so the program's own assembly info is
        ' put in its place.
        Dim infoField As Reflection.FieldInfo = GetType(ApplicationBase).GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).First(Function(f) f.FieldType Is GetType(AssemblyInfo))
        ' The private field is found by its type, AssemblyInfo, rather than by its name. The first
        ' field of that type is replaced with info built from the assembly that holds Runtime.
        infoField.SetValue(WinSSHTerm.My.MyProject.Application, New AssemblyInfo(GetType(Runtime).Assembly))
        ' The connections folder has to exist before any test saves, exports or caches a file in
        ' it.
        Directory.CreateDirectory(Info.Connections.DefaultConnectionsPath)
        ' Init comes before LoadKeyFile. The password test repeats this order when it imitates a
        ' new start.
        AesCrypt.Init()
        Runtime.LoadKeyFile()
        ' The config panel is cleared for the tests, and Dispose restores it from oldConfigPanel.
        Runtime.Windows.configPanel = Nothing
        NewTree()
    End Sub

    ''' <summary>
    ''' xUnit calls this after each test. Besides restoring the globals, it removes the local
    ''' connections file and both shared-file caches, from the file system and from the web.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Runtime.Windows.treeForm = oldTreeForm
        TreeNodeHelper.TreeView = oldTreeView
        Runtime.Windows.configPanel = oldConfigPanel
        Settings.ConnectionsSharedFileEnabled = False
        ' A connections file left behind would be read by the next start of the main window.
        File.Delete(Runtime.LocalConnectionsFileName())
        File.Delete(Path.Combine(Info.Connections.DefaultConnectionsPath, Info.Connections.CachedSharedConnectionsFileFromFileSytem & Info.Connections.DefaultConnectionsFileExt))
        File.Delete(WebCacheFile())
    End Sub

    ''' <summary>A fresh tree window (root node only), as CreatePanels makes it.</summary>
    Private Sub NewTree()
        tree = New UI.Window.Tree(Nothing)
        Runtime.Windows.treeForm = tree
        ' The static node helpers the tests call (Find, MoveNodeUp, CloneNode,
        ' StartRenameSelectedNode) must act on this window's tree, not on the previous one.
        TreeNodeHelper.TreeView = tree.tvConnections
        ' Both global lists are emptied so nothing from an earlier test, or from the tree before a
        ' simulated restart, carries over.
        Runtime.ConnectionList.Clear()
        Runtime.ContainerList.Clear()
    End Sub

    ''' <summary>
    ''' AddFolder leaves the new folder selected, which is why SelectedNode is read straight after
    ''' it. The name is set on both the node label and its ContainerInfo.
    ''' </summary>
    Private Function NewFolder(name As String) As TreeNode
        tree.AddFolder()
        Dim tn As TreeNode = tree.tvConnections.SelectedNode
        tn.Text = name
        CType(tn.Tag, ContainerInfo).Name = name
        Return tn
    End Function

    ''' <summary>
    ''' The connection goes under the selected node and then becomes the selected node itself.
    ''' Callers therefore reselect a folder before adding a second child to it.
    ''' </summary>
    Private Function NewConnection(name As String, host As String, password As String) As ConnectionInfo
        Dim conInfo As New ConnectionInfo() With {.Name = name, .Hostname = host, .Username = "admin", .Password = password,
                                                 .Port = "2222", .Description = "desc " & name, .LoginCommands = "ls -l"}
        tree.AddNewConnection(conInfo)
        ' The label is set by hand to the name, because the tests compare node Text.
        tree.tvConnections.SelectedNode.Text = name
        Return conInfo
    End Function

    Private Shared Function Secure(text As String) As SecureString
        Return AesCrypt.ConvertStringToSecureString(text)
    End Function

    Private Shared Function ReadXml(path As String) As XmlDocument
        Dim doc As New XmlDocument()
        doc.LoadXml(File.ReadAllText(path))
        Return doc
    End Function

    <Fact>
    Public Sub SavedTreeHoldsEveryPropertyAndReadsBackThroughLoad()
        Dim folder As TreeNode = NewFolder("Servers")
        NewConnection("web", "10.0.0.1", "pw-web")
        ' Without reselecting the folder, "db" would be added relative to "web" instead of inside
        ' "Servers".
        tree.tvConnections.SelectedNode = folder
        NewConnection("db", "10.0.0.2", "pw-db")
        Assert.True(Runtime.SaveConnections(False))

        ' The saved file's root holds "Servers" as its first child, with "web" at child 0 and "db"
        ' at child 1 below it.
        Dim doc As XmlDocument = ReadXml(Runtime.LocalConnectionsFileName())
        Assert.Equal("1", doc.DocumentElement.GetAttribute("Version"))
        Dim folderXml As XmlElement = CType(doc.DocumentElement.ChildNodes(0), XmlElement)
        Assert.Equal("Servers", folderXml.GetAttribute("Name"))
        Assert.Equal(2, folderXml.ChildNodes.Count)
        Dim db As XmlElement = CType(folderXml.ChildNodes(1), XmlElement)
        Assert.Equal("db", db.GetAttribute("Name"))
        Assert.Equal("10.0.0.2", db.GetAttribute("Hostname"))
        Assert.Equal("admin", db.GetAttribute("Username"))
        Assert.Equal("2222", db.GetAttribute("Port"))
        Assert.Equal("desc db", db.GetAttribute("Description"))
        ' LoginCommands is stored Base64-encoded, so it is decoded before the comparison.
        Assert.Equal("ls -l", Misc.FromBase64(db.GetAttribute("LoginCommands")))
        ' This pins the number of saved attributes (43, checked as 41 after subtracting 2). Adding
        ' or removing a saved property makes this assertion fail.
        Assert.Equal(41, db.Attributes.Count - 2)

        ' A restart: the new tree is filled from the file through Load.vb, as far as the hidden
        ' type names let it (the top-level folder comes back by name).
        NewTree()
        Runtime.LoadConnections()
        ' Only the top-level nodes are searched, so only the folder is checked.
        Assert.Contains(tree.tvConnections.Nodes.Cast(Of TreeNode)(), Function(n) n.Text = "Servers")
    End Sub

    <Fact>
    Public Sub PasswordsAreSavedEncryptedAndReadBackWithAndWithoutMasterPassword()
        NewConnection("enc", "host", "s3cret pw")
        ' The first pass saves with an empty master password and the second with "master-1". Each
        ' time the stored password must not be the plain text.
        For Each mp As String In {"", "master-1"}
            Runtime.StoreMasterPassword(Secure(mp))
            Assert.True(Runtime.SaveConnections(False))
            Dim stored As String = CType(ReadXml(Runtime.LocalConnectionsFileName()).DocumentElement.ChildNodes(0), XmlElement).GetAttribute("Password")
            Assert.NotEqual("s3cret pw", stored)
            ' A new start: the key comes from the key file again, the cache is empty.
            AesCrypt.PasswordKey = AesCrypt.GenerateKey()
            AesCrypt.Init()
            Runtime.LoadKeyFile()
            Assert.Equal("s3cret pw", AesCrypt.DecryptCached(stored))
        Next
        ' After the loop "master-1" is still set. Storing Nothing clears it.
        Assert.True(AesCrypt.MasterPasswordIsSet())
        Runtime.StoreMasterPassword(Nothing)
        Assert.False(AesCrypt.MasterPasswordIsSet())
    End Sub

    <Fact>
    Public Sub MasterPasswordIsCheckedAgainstTheKeyFile()
        ' The Finally block clears the master password even when an assertion fails, so later
        ' tests don't run under it.
        Runtime.StoreMasterPassword(Secure("right one"))
        Try
            Assert.True(Runtime.MasterPasswordMatches(Secure("right one")))
            Assert.False(Runtime.MasterPasswordMatches(Secure("wrong one")))
            ' An empty or missing password must not match a master password that is set.
            Assert.False(Runtime.MasterPasswordMatches(Secure("")))
            Assert.False(Runtime.MasterPasswordMatches(Nothing))
        Finally
            Runtime.StoreMasterPassword(Nothing)
        End Try
        ' Once the master password is cleared, the check value is empty and even the former
        ' password no longer matches.
        Assert.Equal(String.Empty, Runtime.MasterPasswordCheckValue())
        Assert.False(Runtime.MasterPasswordMatches(Secure("right one")))
    End Sub

    <Fact>
    Public Sub SharedEncryptedExportLoadsBackFromTheSharedFile()
        NewConnection("shared-web", "10.1.1.1", "pw")
        ' The shared file's password is kept in settings in its encrypted form.
        Settings.ConnectionsSharedFileMP = AesCrypt.EncryptCached("shared pass")
        Dim exportFile As String = Path.GetTempFileName()
        Assert.True(Runtime.ExportConnections(exportFile, True))
        Dim text As String = File.ReadAllText(exportFile)
        ' Only the first two characters of the export are tested against the shared-file header
        ' pattern.
        Assert.Matches(StringTable.SharedFileHeaderPattern(), text.Substring(0, 2))
        ' An encrypted export must not contain connection names in plain text.
        Assert.DoesNotContain("shared-web", text)

        NewTree()
        Settings.ConnectionsSharedFileEnabled = True
        ' Load type 0 reads the shared file from ConnectionsSharedFilePath.
        Settings.ConnectionsSharedFileLoadType = 0
        Settings.ConnectionsSharedFilePath = exportFile
        Runtime.LoadSharedConnections()
        Assert.Contains(tree.tvConnections.Nodes.Cast(Of TreeNode)(), Function(n) n.Text = "shared-web")
        File.Delete(exportFile)
    End Sub

    <Fact>
    Public Sub BackupRecordRestoresTheFourFilesAtTheNextStart()
        NewConnection("kept", "h", "p")
        Runtime.SaveConnections(False)
        ' The four files are, in order, the local connections file, the settings file, the key
        ' file and the layout file.
        Dim files As String() = {Runtime.LocalConnectionsFileName(),
                                 Path.Combine(Info.Settings.SettingsPath, AppInfo.SettingsFileName()),
                                 Path.Combine(Info.Connections.DefaultConnectionsPath, Info.Settings.KeyFileName),
                                 Path.Combine(Info.Settings.SettingsPath, Info.Settings.LayoutFileName)}
        ' The loop visits i = 1 and i = 3, the settings and layout files. Where either is missing,
        ' a small placeholder XML file is written so that the backup has something to hold.
        For i As Integer = 1 To 3 Step 2
            If Not File.Exists(files(i)) Then File.WriteAllText(files(i), "<file" & i & "/>")
        Next
        Dim backupFile As String = Path.GetTempFileName()
        Runtime.WriteBackup(backupFile)
        Dim record As Config.BackupPb
        Using fs As New FileStream(backupFile, FileMode.Open)
            record = ProtoBuf.Serializer.Deserialize(Of Config.BackupPb)(fs)
        End Using
        ' The backup record keeps the connections file text in cS and the key file text in kS.
        Assert.Equal(File.ReadAllText(files(0)), record.cS)
        Assert.Equal(File.ReadAllText(files(2)), record.kS)

        ' Each restore file is written beside its original, with the restore appendix added to the
        ' name. The test checks that it equals the original and then deletes it.
        Runtime.WriteRestoreFiles(backupFile)
        For Each f As String In files
            Dim restoreFile As String = f & Info.General.ConfigRestoreFilesAppendix
            Assert.Equal(File.ReadAllText(f), File.ReadAllText(restoreFile))
            File.Delete(restoreFile)
        Next
        File.Delete(backupFile)
    End Sub

    <Fact>
    Public Sub SharedConnectionsLoadFromAUrlThroughTheWebCache()
        NewConnection("from-web", "10.2.2.2", "pw")
        Settings.ConnectionsSharedFileMP = AesCrypt.EncryptCached("shared pass")
        Dim exportFile As String = Path.GetTempFileName()
        Assert.True(Runtime.ExportConnections(exportFile, True))
        Dim body As Byte() = File.ReadAllBytes(exportFile)
        ' Next(1000) gives 0 to 999, so the port falls between 18000 and 18999.
        Dim port As Integer = 18000 + New Random().Next(1000)
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        ' The server answers exactly one request with the exported bytes and then closes the
        ' response.
        Dim serve As Threading.Tasks.Task = Threading.Tasks.Task.Run(
            Sub()
                Dim ctx As HttpListenerContext = listener.GetContext()
                ctx.Response.OutputStream.Write(body, 0, body.Length)
                ctx.Response.Close()
            End Sub)
        Try
            NewTree()
            Settings.ConnectionsSharedFileEnabled = True
            ' Load type 1 fetches the shared file from ConnectionsSharedFileURL, here with HTTP
            ' basic auth turned off.
            Settings.ConnectionsSharedFileLoadType = 1
            Settings.ConnectionsWebRequestEnableHttpBasicAuth = False
            Settings.ConnectionsSharedFileURL = "http://127.0.0.1:" & port & "/shared.xml"
            Runtime.LoadSharedConnections()
            Assert.Contains(tree.tvConnections.Nodes.Cast(Of TreeNode)(), Function(n) n.Text = "from-web")
            ' The downloaded body must land unchanged in the web cache file.
            Assert.Equal(body, File.ReadAllBytes(WebCacheFile()))
        Finally
            ' The test waits up to five seconds for the single request to finish before the
            ' listener stops.
            serve.Wait(5000)
            listener.Stop()
            File.Delete(exportFile)
        End Try
    End Sub

    Private Shared Function WebCacheFile() As String
        Return Path.Combine(Info.Connections.DefaultConnectionsPath, Info.Connections.CachedSharedConnectionsFileFromWeb & Info.Connections.DefaultConnectionsFileExt)
    End Function

    <Fact>
    Public Sub TamperedSharedFileIsRefusedBeforeDecryption()
        NewConnection("x", "h", "p")
        Settings.ConnectionsSharedFileMP = AesCrypt.EncryptCached("shared pass")
        Dim exportFile As String = Path.GetTempFileName()
        Runtime.ExportConnections(exportFile, True)
        Dim text As String = File.ReadAllText(exportFile)
        ' The character at index 60 is always changed: "A" becomes "B" and anything else becomes
        ' "A". The file therefore differs by exactly one character.
        Dim flipped As Char = If(text(60) = "A"c, "B"c, "A"c)
        File.WriteAllText(exportFile, text.Substring(0, 60) & flipped & text.Substring(61))
        Dim conLoad As New Config.Connections.Load() With {.ConnectionFileName = exportFile, .ConnectionList = Runtime.ConnectionList, .ContainerList = Runtime.ContainerList}
        ' Loading must throw with the hash-mismatch message, as the test name says, before
        ' decryption.
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Function() conLoad.Connections(True))
        Assert.Equal(StringTable.MsgSharedFileHashMismatch(), ex.Message)
        File.Delete(exportFile)
    End Sub

    <Fact>
    Public Sub PlainExportKeepsOnlySharedTopLevelNodesAndNoPlainPassword()
        NewConnection("local", "h1", "secret1")
        Dim sharedCon As ConnectionInfo = NewConnection("shared", "h2", "secret2")
        sharedCon.IsSharedConnection = True
        Dim exportFile As String = Path.GetTempFileName()
        ' A plain (False) export keeps only the top-level node marked shared, so "local" is left
        ' out.
        Assert.True(Runtime.ExportConnections(exportFile, False))
        Dim nodes As XmlNodeList = ReadXml(exportFile).DocumentElement.ChildNodes
        Assert.Equal(1, nodes.Count)
        Assert.Equal("shared", CType(nodes(0), XmlElement).GetAttribute("Name"))
        ' Never the plain password (blank, or Base64 where it is a connection variable).
        Assert.NotEqual("secret2", CType(nodes(0), XmlElement).GetAttribute("Password"))
        ' The normal save leaves the shared node out.
        Runtime.SaveConnections(False)
        Dim saved As XmlNodeList = ReadXml(Runtime.LocalConnectionsFileName()).DocumentElement.ChildNodes
        Assert.Equal(1, saved.Count)
        Assert.Equal("local", CType(saved(0), XmlElement).GetAttribute("Name"))
        ' The plain export loads as a shared file: it passes the schema check on its way in.
        NewTree()
        Settings.ConnectionsSharedFileEnabled = True
        Settings.ConnectionsSharedFileLoadType = 0
        Settings.ConnectionsSharedFilePath = exportFile
        Assert.Equal("", AnsweringMessageBoxes(AddressOf Runtime.LoadSharedConnections))
        Assert.Contains(tree.tvConnections.Nodes.Cast(Of TreeNode)(), Function(n) n.Text = "shared")
        File.Delete(exportFile)
    End Sub

    ''' <summary>
    ''' The folder holds Web-1, web-2, db (CustomId "WEB-db") and mail.
    ''' </summary>
    <Fact>
    Public Sub FindMatchesNameOrCustomIdUpToTheLimit()
        Dim folder As TreeNode = NewFolder("F")
        NewConnection("Web-1", "a", "")
        tree.tvConnections.SelectedNode = folder
        NewConnection("web-2", "b", "")
        tree.tvConnections.SelectedNode = folder
        NewConnection("db", "c", "").CustomId = "WEB-db"
        tree.tvConnections.SelectedNode = folder
        NewConnection("mail", "d", "")

        Dim found As New List(Of TreeNode)
        TreeNodeHelper.Find(folder, "WEB", found, 10)
        ' "WEB" matches without regard to case, in the name or in the CustomId. Results come back
        ' in tree order, and "mail" is not among them.
        Assert.Equal({"Web-1", "web-2", "db"}, found.Select(Function(n) n.Text).ToArray())
        Dim limited As New List(Of TreeNode)
        ' A limit of 2 stops the search after two matches, and a limit of 0 adds none.
        TreeNodeHelper.Find(folder, "web", limited, 2)
        Assert.Equal(2, limited.Count)
        Dim none As New List(Of TreeNode)
        TreeNodeHelper.Find(folder, "web", none, 0)
        Assert.Empty(none)
    End Sub

    <Fact>
    Public Sub MovedNodesStayBelowTheRootAndKeepTheirLinks()
        Dim a As ConnectionInfo = NewConnection("a", "h", "")
        ' Selecting the root node (index 0, empty label) adds b beside it at the top level, after
        ' a.
        tree.tvConnections.SelectedNode = tree.tvConnections.Nodes(0)
        Dim b As ConnectionInfo = NewConnection("b", "h", "")
        TreeNodeHelper.MoveNodeUp()
        ' Moving b up takes it from index 2 to index 1. Its ConnectionInfo still points at the
        ' same node.
        Assert.Equal({"", "b", "a"}, tree.tvConnections.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
        Assert.Same(tree.tvConnections.Nodes(1), b.TreeNode)
        ' Index 1 is the first place below the root: it stays.
        TreeNodeHelper.MoveNodeUp()
        Assert.Same(tree.tvConnections.Nodes(1), b.TreeNode)
        ' Moving b down returns it to index 2, behind a.
        TreeNodeHelper.MoveNodeDown()
        Assert.Equal({"", "a", "b"}, tree.tvConnections.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
        Assert.Same(tree.tvConnections.Nodes(2), b.TreeNode)
    End Sub

    <Fact>
    Public Sub EmptyRenameKeepsTheLabelInTheTreeAndTheFile()
        NewConnection("keep", "h", "")
        ' The window is shown before the rename starts.
        tree.Show()
        TreeNodeHelper.StartRenameSelectedNode()
        ' The label editor is read from TreeView's private edit_text_box field by reflection, so
        ' that its text can be set directly.
        Dim editBox As TextBox = CType(GetType(TreeView).GetField("edit_text_box", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(tree.tvConnections), TextBox)
        editBox.Text = ""
        ' EndEdit(False) commits the empty text, yet the label and the saved Name both stay
        ' "keep".
        tree.tvConnections.SelectedNode.EndEdit(False)
        Assert.Equal("keep", tree.tvConnections.SelectedNode.Text)
        Assert.True(Runtime.SaveConnections(False))
        Assert.Equal("keep", CType(ReadXml(Runtime.LocalConnectionsFileName()).DocumentElement.ChildNodes(0), XmlElement).GetAttribute("Name"))
        tree.Close()
    End Sub

    <Fact>
    Public Sub DuplicateCopiesTheConnectionBesideItInItsFolder()
        Dim folder As TreeNode = NewFolder("F")
        Dim original As ConnectionInfo = NewConnection("orig", "10.9.9.9", "pw")
        ' The copy lands at index 1 in the same folder, right after the original.
        TreeNodeHelper.CloneNode(original.TreeNode)
        Assert.Equal(2, folder.Nodes.Count)
        Dim copy As ConnectionInfo = CType(folder.Nodes(1).Tag, ConnectionInfo)
        Assert.NotSame(original, copy)
        Assert.Equal("10.9.9.9", copy.Hostname)
        ' The copy is a separate object. It shares the folder's ContainerInfo as Parent, is linked
        ' to its own node, and is registered in ConnectionList.
        Assert.Same(folder.Tag, copy.Parent)
        Assert.Same(folder.Nodes(1), copy.TreeNode)
        Assert.Contains(copy, Runtime.ConnectionList.Cast(Of ConnectionInfo)())
    End Sub

End Class

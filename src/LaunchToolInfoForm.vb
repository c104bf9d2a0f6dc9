''' <summary>
''' Shows a launch tool's text in a rich text box and offers buttons to close, to open a description
''' URL, and to switch once to the text with its placeholders replaced. The constructor shows the
''' raw text first and picks the URL and button label, using a fixed GitHub address when none is
''' given.
''' </summary>
Public Class LaunchToolInfoForm
    Private descriptionURL As String
    Private launchToolString As String
    Private launchToolStringWithReplacedPlaceholders As String

    Public Sub New(launchToolString As String, launchToolStringWithReplacedPlaceholders As String, name As String, version As String, descriptionURL As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.launchToolString = launchToolString
        Me.launchToolStringWithReplacedPlaceholders = launchToolStringWithReplacedPlaceholders
        rtbxContent.Text = Me.launchToolString

        ' Nothing, empty and whitespace-only URLs all take this fallback.
        If String.IsNullOrWhiteSpace(descriptionURL) Then
            Me.descriptionURL = Core.Info.LaunchTool.URLGithubLaunchTools
            btnDescURL.Text = Strings.Labels.LaunchToolsのGitHubページに戻る()
        Else
            Me.descriptionURL = descriptionURL
            btnDescURL.Text = WinSSHTerm.Strings.Members.___LaunchToolsのGitHubページを開く___()
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub btnDescURL_Click(sender As Object, e As EventArgs) Handles btnDescURL.Click
        Process.Start(descriptionURL)
    End Sub

    Private Sub btnShowScript_Click(sender As Object, e As EventArgs) Handles btnShowScript.Click
        rtbxContent.Text = launchToolStringWithReplacedPlaceholders
        ' The caret moves to the start so the new text is shown from its top.
        rtbxContent.SelectionStart = 0
        rtbxContent.ScrollToCaret()
        ' The switch is one-way, since no control restores the raw text.
        btnShowScript.Enabled = False
    End Sub
End Class

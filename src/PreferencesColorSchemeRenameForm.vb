''' <summary>
''' Dialog for renaming a color scheme; getColorSchemeName returns the edited text after a confirmed
''' non-blank entry, otherwise the name passed to the constructor.
''' </summary>
Public Class PreferencesColorSchemeRenameForm
    Inherits BaseForm

    Private newName As String

    Public Sub New(ByVal name As String)
        InitializeComponent()

        tbxColorSchemeName.Text = name
        newName = name
    End Sub

    Public Function getColorSchemeName() As String
        Return newName
    End Function

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        OK()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OK()
        ' Whitespace-only input is ignored, so the dialog stays open and newName keeps its old
        ' value.
        If Not String.IsNullOrEmpty(tbxColorSchemeName.Text.Trim()) Then
            ' Stores the untrimmed text, so surrounding spaces are kept.
            newName = tbxColorSchemeName.Text
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub tbxColorSchemeName_KeyDown(sender As Object, e As KeyEventArgs) Handles tbxColorSchemeName.KeyDown
        ' Enter confirms exactly like the OK button.
        If e.KeyCode = Keys.Enter Then
            OK()
        End If
    End Sub
End Class

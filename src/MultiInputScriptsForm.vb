' Lets the user keep a list of named text scripts, edit one in a text box, send its lines through
' the main form, and bind scripts to rows of a button grid. The list box is bound to
' Core.Runtime.MultiInputScriptList, or to a filtered copy while a search term is present. The
' script list's editing buttons are disabled during a search because handlers like delete use list
' box indexes directly on the full list. Grid columns are 0 script name, 1 button name, 2 hidden
' script ID. Closing the form saves the edited text and the script list.
Imports PSTaskDialog
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Public Class MultiInputScriptsForm
    Inherits BaseForm

    Public Sub New()
        InitializeComponent()
        Me.FormBorderStyle = FormBorderStyle.Sizable
        ' Sizable border plus a minimum size keeps the list, editor and grid from collapsing below
        ' a usable layout.
        Me.MinimumSize = New Size(543, 474)
        Me.DoubleBuffered = True
        ' The search-in-content option starts checked, so a search term also matches script
        ' bodies.
        cbxSearchInScript.Checked = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams
            cp = MyBase.CreateParams
            ' The flag is OR-ed into the base extended style so every style bit the base form sets
            ' is kept.
            cp.ExStyle = cp.ExStyle Or &H2000000    'To remove flickering in DGV
            Return cp
        End Get
    End Property


    Private Sub MultiInputScriptsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbxScripts.DataSource = Core.Runtime.MultiInputScriptList
        lbxScripts.DisplayMember = "Name"
        lbxScripts.SelectionMode = SelectionMode.One
        lbxScripts.HorizontalScrollbar = True
        'Unselect scripts in ListBox
        If Core.Runtime.MultiInputScriptList.Count > 0 Then
            ' Binding a DataSource selects the first item, so it is cleared to show no script
            ' chosen until the user picks one.
            lbxScripts.ClearSelected()
        End If
        'Load last script
        If String.IsNullOrWhiteSpace(My.Settings.MultiInputScriptsCurrentScript) = False Then
            ' The last edited text is stored Base64 encoded in settings and decoded here, the
            ' reverse of FormClosing.
            tbxScript.Text = Tools.Misc.FromBase64(My.Settings.MultiInputScriptsCurrentScript)
        End If

        dgvButtons.DataSource = Core.Runtime.MultiInputScriptButtonList
        'Hide ID Column
        dgvButtons.Columns(2).Visible = False
        Me.ActiveControl = tbxSearch
    End Sub

    Private Sub MultiInputScriptsForm_FormClosing() Handles Me.FormClosing
        'Save last Script
        My.Settings.MultiInputScriptsCurrentScript = Tools.Misc.ToBase64(tbxScript.Text)
        Core.Runtime.SaveMultiInputScripts()
        My.Forms._MainForm.setMultiInputLocation()
        ' Clearing the search fires tbxSearch_TextChanged, which rebinds the full list and
        ' re-enables the script buttons before the form is shown again.
        tbxSearch.Text = ""
    End Sub

    Private Sub btnScriptSave_Click(sender As Object, e As EventArgs) Handles btnScriptsSave.Click
        'Save Script to List
        If lbxScripts.Items.Count <> 0 Then
            If lbxScripts.SelectedIndex >= 0 Then
                ' Selection mode is One, so at most one item matches and only its ScriptContent is
                ' overwritten; the list is written out when the form closes.
                For i As Integer = 0 To lbxScripts.Items.Count - 1
                    If lbxScripts.GetSelected(i) Then
                        Dim selectedScript As MultiInputScript = TryCast(lbxScripts.Items(i), MultiInputScript)
                        selectedScript.ScriptContent = tbxScript.Text
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub loadScript()
        'Load Script to tbxScript
        If lbxScripts.Items.Count <> 0 Then
            If lbxScripts.SelectedIndex >= 0 Then
                ' Clearing first means the editor ends empty if no item turns out to be selected.
                tbxScript.Clear()
                Dim selectedScript As MultiInputScript
                For i As Integer = 0 To lbxScripts.Items.Count - 1
                    If lbxScripts.GetSelected(i) Then
                        selectedScript = TryCast(lbxScripts.Items(i), MultiInputScript)
                        tbxScript.Text = selectedScript.ScriptContent
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub btnScriptLoad_Click(sender As Object, e As EventArgs) Handles btnScriptLoad.Click
        loadScript()
    End Sub

    Private Sub lbxScripts_DoubleClick(sender As Object, e As EventArgs) Handles lbxScripts.DoubleClick
        loadScript()
    End Sub

    Private Sub lbxScripts_KeyDown(sender As Object, e As KeyEventArgs) Handles lbxScripts.KeyDown
        If e.KeyCode = Keys.Enter Then
            loadScript()
        End If
    End Sub

    Private Sub btnScriptNew_Click(sender As Object, e As EventArgs) Handles btnScriptNew.Click
        'Create new script
        Using nsf As New MultiInputScriptNewScriptForm
            If nsf.ShowDialog() = DialogResult.OK Then
                Dim newScript As New MultiInputScript
                newScript.Name = nsf.getGroupName

                'Check if name doesn't already exist
                Dim nameExists As Boolean = False
                For Each existingScript As MultiInputScript In Core.Runtime.MultiInputScriptList
                    ' Only the new name is trimmed before the case-sensitive compare, and a
                    ' duplicate is silently dropped with no message.
                    If newScript.Name.Trim.Equals(existingScript.Name) Then
                        'Script name exists
                        nameExists = True
                        Exit For
                    End If
                Next
                If Not nameExists Then
                    Core.Runtime.MultiInputScriptList.Add(newScript)
                    'select new group
                    lbxScripts.SetSelected(lbxScripts.Items.IndexOf(newScript), True)
                End If
            End If
        End Using
    End Sub

    Private Sub btnButtonSet_Click(sender As Object, e As EventArgs) Handles btnButtonSet.Click
        'Set Button
        Dim row As Integer = dgvButtons.SelectedRows(0).Cells(0).RowIndex
        Dim scriptIndex As Integer = lbxScripts.SelectedIndex
        If scriptIndex >= 0 And row >= 0 Then
            Dim script As MultiInputScript = CType(lbxScripts.Items(scriptIndex), MultiInputScript)
            dgvButtons.Item(0, row).Value = script.Name 'set script name
            dgvButtons.Item(2, row).Value = script.getId 'save script ID
            ' An empty button name gets a text from abx.adn.lH() plus the one-based row number, so
            ' row index 4 gets the suffix "5".
            If dgvButtons.Item(1, row).Value = "" Then
                'If button name is still the default name, change it to default+line
                dgvButtons.Item(1, row).Value = abx.adn.lH() & (row + 1).ToString
            End If

        End If
    End Sub

    Private Sub btnButtonUnSet_Click(sender As Object, e As EventArgs) Handles btnButtonUnset.Click
        'UnSet button
        Dim row As Integer = dgvButtons.SelectedRows(0).Cells(0).RowIndex
        'Reset Cells
        dgvButtons.Item(0, row).Value = ""
        ' Only the script binding is cleared; the button name in column 1 stays.
        dgvButtons.Item(2, row).Value = ""
    End Sub

    Private Sub btnButtonRename_Click(sender As Object, e As EventArgs) Handles btnButtonRename.Click
        'rename button
        Dim row As Integer = dgvButtons.SelectedRows(0).Cells(0).RowIndex
        ' The current button name is passed into the rename dialog, and the grid changes only when
        ' it returns OK.
        Using rbf As New MultiInputScriptRenameButtonForm(CStr(dgvButtons.Item(1, row).Value), abx.adn.OX())
            If rbf.ShowDialog() = DialogResult.OK Then
                dgvButtons.Item(1, row).Value = rbf.getScriptOrButtonName()
            End If
        End Using
    End Sub

    Private Sub btnButtonDel_Click(sender As Object, e As EventArgs) Handles btnButtonDel.Click
        'Delete button
        Dim row As Integer = dgvButtons.SelectedRows(0).Cells(0).RowIndex
        ' Unlike unset, delete also clears the button name.
        dgvButtons.Item(0, row).Value = ""
        dgvButtons.Item(1, row).Value = ""
        dgvButtons.Item(2, row).Value = ""
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        'Close
        Me.Close()
    End Sub

    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        'Send Content of tbxScript
        Dim rawScript As String = tbxScript.Text

        If Not String.IsNullOrEmpty(rawScript) Then
            ' The text is split on a single carriage return character, and each piece is then sent
            ' in order.
            Dim lines As String() = rawScript.Split(CChar(vbCrLf))
            'Send lines
            For Each line As String In lines
                ' With variables enabled the whole line goes through the main form's variable
                ' replacement; otherwise each character is sent one by one.
                If My.Settings.EnableVariablesGlobally Then
                    My.Forms._MainForm.multiSendStringWithVariableReplace(line, True)
                Else
                    For Each key As Char In line
                        My.Forms._MainForm.multiSendChar(key, True, Nothing)
                    Next
                End If
            Next
        End If

        ' The form closes after sending, also when the editor was empty.
        Me.Close()
    End Sub

    Private Sub btnScriptDelete_Click(sender As Object, e As EventArgs) Handles btnScriptsDelete.Click
        'Delete script
        'Confirm first
        If lbxScripts.Items.Count <> 0 Then
            If lbxScripts.SelectedIndex >= 0 Then
                If MsgBox(String.Format(abx.adn.PJ()), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, abx.adn.Pj()) = MsgBoxResult.Yes Then
                    Dim i2 As Integer = 0
                    For i As Integer = 0 To lbxScripts.Items.Count - 1
                        If lbxScripts.GetSelected(i) Then
                            ' The list box index is used on the full list; these agree because
                            ' delete is disabled while a filtered list is shown.
                            Core.Runtime.MultiInputScriptList.RemoveAt(i)
                            i2 = i
                            Exit For
                        End If
                    Next
                    'set selectedindex
                    If i2 > Core.Runtime.MultiInputScriptList.Count - 1 Then
                        lbxScripts.SelectedIndex = Core.Runtime.MultiInputScriptList.Count - 1
                    Else
                        lbxScripts.SelectedIndex = i2
                    End If
                End If
            End If
        End If


    End Sub

    Private Sub btnScriptsRename_Click(sender As Object, e As EventArgs) Handles btnScriptsRename.Click
        If lbxScripts.Items.Count <> 0 Then
            If lbxScripts.SelectedIndex >= 0 Then
                Dim i2 As Integer = 0
                Dim script As MultiInputScript
                For i As Integer = 0 To lbxScripts.Items.Count - 1
                    If lbxScripts.GetSelected(i) Then
                        i2 = i
                        Exit For
                    End If
                Next
                script = CType(lbxScripts.Items(i2), MultiInputScript)
                Using rsf As New MultiInputScriptRenameButtonForm(script.Name, abx.adn.PK())
                    If rsf.ShowDialog() = DialogResult.OK Then
                        script.Name = rsf.getScriptOrButtonName()
                        ' Writing the renamed object back at its index lets the bound list
                        ' register the change.
                        Core.Runtime.MultiInputScriptList(i2) = script
                        'rename in dgv if possible
                        For i As Integer = 0 To 24
                            If dgvButtons.Item(2, i).Value.Equals(script.getId) Then
                                dgvButtons.Item(0, i).Value = script.Name
                            End If
                        Next
                    End If
                End Using
            End If
        End If
    End Sub

    Private Sub CutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CutToolStripMenuItem.Click
        ' Cut and copy run only with a selection, so the clipboard is not replaced by empty text.
        If tbxScript.SelectedText <> "" Then
            tbxScript.Cut()
        End If
    End Sub

    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.Click
        If tbxScript.SelectedText <> "" Then
            tbxScript.Copy()
        End If
    End Sub

    Private Sub Paste_Click(sender As Object, e As EventArgs) Handles PasteToolStripMenuItem.Click
        tbxScript.Paste()
    End Sub

    Private Sub tbxSearch_TextChanged(sender As Object, e As EventArgs) Handles tbxSearch.TextChanged
        'Search
        If String.IsNullOrWhiteSpace(tbxSearch.Text) Then
            ' An empty or whitespace-only term restores the full list and the editing buttons.
            lbxScripts.DataSource = Core.Runtime.MultiInputScriptList
            updateSearchButtons(True)
        Else
            updateSearchButtons(False)
            ' Buttons are disabled before the filtered list is bound, so no handler can act on
            ' mismatched indexes.
            updateSearch()
        End If
    End Sub

    Private Sub tbxSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles tbxSearch.KeyDown
        If e.KeyCode = Keys.Escape Then
            'optional: stop the beep sound.
            tbxSearch.Text = ""
            ' Handled plus SuppressKeyPress keep the key out of the text box, which also stops the
            ' system beep for Escape and Enter.
            e.Handled = True
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Enter Then
            loadScript()
            e.Handled = True
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Down Then
            If lbxScripts.SelectedIndex < lbxScripts.Items.Count - 1 Then
                ' Arrow keys move the list selection so the user can pick a result without leaving
                ' the search box; the bounds checks stop at the first and last item.
                lbxScripts.SelectedIndex += 1
            End If
            e.Handled = True
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            If lbxScripts.SelectedIndex > 0 Then
                lbxScripts.SelectedIndex -= 1
            End If
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub updateSearchButtons(enable As Boolean)
        If enable = True Then
            ' All three buttons change together; each would otherwise act on indexes of the
            ' filtered list.
            btnScriptsDelete.Enabled = True
            btnScriptsRename.Enabled = True
            btnScriptNew.Enabled = True
        Else
            btnScriptsDelete.Enabled = False
            btnScriptsRename.Enabled = False
            btnScriptNew.Enabled = False
        End If
    End Sub

    Private Sub updateSearch()
        Dim matches As New BindingList(Of MultiInputScript)
        Dim s As MultiInputScript
        'Search in names
        For Each script As MultiInputScript In Core.Runtime.MultiInputScriptList
            s = script
            ' Case-insensitive substring match on the name; only leading spaces are trimmed, so "
            ' Foo" finds "MyFOO" but "foo " needs a trailing space in the name.
            If InStr(LCase(s.Name), LCase(tbxSearch.Text.TrimStart)) > 0 Then
                matches.Add(script)
            Else
                ' Content is checked only when the name missed, so each script is added at most
                ' once.
                If cbxSearchInScript.Checked = True Then
                    If InStr(LCase(s.ScriptContent), LCase(tbxSearch.Text.TrimStart)) > 0 Then
                        matches.Add(script)
                    End If
                End If
            End If
        Next
        ' A fresh BindingList holding the matches is bound, leaving the full list unchanged.
        lbxScripts.DataSource = matches
    End Sub

    Private Sub cbxSearchInScript_CheckedChanged(sender As Object, e As EventArgs) Handles cbxSearchInScript.CheckedChanged
        ' Toggling the option reruns an active search so the results reflect the new scope.
        If Not String.IsNullOrWhiteSpace(tbxSearch.Text) Then
            updateSearch()
        End If
    End Sub
End Class

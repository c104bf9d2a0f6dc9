' Lets the user edit two sets of name/value template variables, a plain set and a hidden set. Each
' set is stored in its own user setting as an encrypted, Base64-encoded dictionary. Loading
' decrypts both settings and fills one grid per set. Closing with OK rebuilds both dictionaries
' from the grids and writes them back; any other close keeps the settings as they were. While a
' name is typed it is upper-cased, and on leaving the cell it is cleaned by a resource regex and
' wrapped in enclosing markers; hidden values stay masked until the master password is re-entered.
Imports System.Text.RegularExpressions
Imports WinSSHTerm.Core
Imports WinSSHTerm.Tools

Public Class TemplateVariablesForm
    Sub New()
        ' Ruft Inits ab
        InitializeComponent()

        ' Selected cells keep a white background and black text, so a selection shows no highlight
        ' colour.
        dgvConnectionsTemplVars.DefaultCellStyle.SelectionBackColor = Color.White
        dgvConnectionsTemplVars.DefaultCellStyle.SelectionForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Each dictionary entry becomes one row, with the key in the first cell and the value in the
    ''' second; rows follow the dictionary's enumeration order.
    ''' </summary>
    Private Sub TemplateVariablesForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'open ConnectionsSharedFileTemplVars
        Dim dicTemplVars As Dictionary(Of String, String) =
                Misc.getDictionaryFromBase64String(AesCrypt.DecryptCached(My.Settings.ConnectionsSharedFileTemplVars))
        ' The hidden set comes from a separate setting but is decoded the same way.
        Dim dicTemplVarsHidden As Dictionary(Of String, String) =
                Misc.getDictionaryFromBase64String(AesCrypt.DecryptCached(My.Settings.ConnectionsSharedFileHiddenTemplVars))

        For Each x As KeyValuePair(Of String, String) In dicTemplVars
            'Add template var
            Dim dr As New DataGridViewRow
            ' Both grids use password-capable cells, so masking can be switched per column later
            ' without rebuilding rows.
            Dim cellVariable As New DataGridViewPasswordTextBoxCell
            cellVariable.Value = x.Key
            dr.Cells.Add(cellVariable)
            Dim cellValue As New DataGridViewPasswordTextBoxCell
            cellValue.Value = x.Value
            dr.Cells.Add(cellValue)
            dgvConnectionsTemplVars.Rows.Add(dr)
        Next

        For Each x As KeyValuePair(Of String, String) In dicTemplVarsHidden
            'Add template var
            Dim dr As New DataGridViewRow
            Dim cellVariable As New DataGridViewPasswordTextBoxCell
            cellVariable.Value = x.Key
            dr.Cells.Add(cellVariable)
            Dim cellValue As New DataGridViewPasswordTextBoxCell
            cellValue.Value = x.Value
            dr.Cells.Add(cellValue)
            dgvConnectionsHiddenTemplVars.Rows.Add(dr)
        Next
        ' Only the hidden grid's value column is masked; names and the plain grid stay readable.
        ' btnHiddenVarShow_Click clears this flag.
        CType(dgvConnectionsHiddenTemplVars.Columns.Item(1), DataGridViewPasswordTextBoxColumn).UseSystemPasswordChar = True
    End Sub

    ''' <summary>
    ''' Runs on every close, but saves only when DialogResult is OK, which btnOk_Click sets before
    ''' calling Close.
    ''' </summary>
    Private Sub TemplateVariablesForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If DialogResult = DialogResult.OK Then
            'Gather variable connections

            Dim dicTemplVars As New Dictionary(Of String, String)
            ' Rows whose name is null, empty or only whitespace are skipped, which includes the
            ' grid's blank new row. If a name appears twice, the first row wins, and a missing
            ' value is stored as String.Empty. Example: rows A=1, A=2 and an empty name with 3
            ' give {A: 1}. Trim is used only for the test; the stored key is untrimmed.
            For Each Line As DataGridViewRow In dgvConnectionsTemplVars.Rows
                If Not String.IsNullOrEmpty(Line.Cells(0).Value) AndAlso
               Not String.IsNullOrEmpty(Line.Cells(0).Value.ToString.Trim) Then
                    If Not String.IsNullOrEmpty(Line.Cells(1).Value) Then
                        If Not dicTemplVars.ContainsKey(Line.Cells(0).Value) Then
                            dicTemplVars.Add(Line.Cells(0).Value, Line.Cells(1).Value)
                        End If
                    Else
                        If Not dicTemplVars.ContainsKey(Line.Cells(0).Value) Then
                            dicTemplVars.Add(Line.Cells(0).Value, String.Empty)
                        End If
                    End If
                End If
            Next
            ' Same rules for the hidden grid, in its own dictionary, so the same name may appear
            ' in both sets.
            Dim dicTemplVarsHidden As New Dictionary(Of String, String)
            For Each Line As DataGridViewRow In dgvConnectionsHiddenTemplVars.Rows
                If Not String.IsNullOrEmpty(Line.Cells(0).Value) AndAlso
                   Not String.IsNullOrEmpty(Line.Cells(0).Value.ToString.Trim) Then
                    If Not String.IsNullOrEmpty(Line.Cells(1).Value) Then
                        If Not dicTemplVarsHidden.ContainsKey(Line.Cells(0).Value) Then
                            dicTemplVarsHidden.Add(Line.Cells(0).Value, Line.Cells(1).Value)
                        End If
                    Else
                        If Not dicTemplVarsHidden.ContainsKey(Line.Cells(0).Value) Then
                            dicTemplVarsHidden.Add(Line.Cells(0).Value, String.Empty)
                        End If
                    End If
                End If
            Next
            ' Reverses the load path, encoding to Base64 and then encrypting. Both settings are
            ' overwritten on every OK, even when nothing was edited.
            My.Settings.ConnectionsSharedFileTemplVars = AesCrypt.EncryptCached(Misc.getBase64StringFromDictionary(dicTemplVars))
            My.Settings.ConnectionsSharedFileHiddenTemplVars = AesCrypt.EncryptCached(Misc.getBase64StringFromDictionary(dicTemplVarsHidden))

            'Display a warning if variables are filled without having a master password
            Dim atLeastOneHiddenVariabledFilled As Boolean = False
            ' Only names are checked here, so a hidden row counts even if its value is empty.
            For Each Line As DataGridViewRow In dgvConnectionsHiddenTemplVars.Rows
                If Not String.IsNullOrEmpty(Line.Cells(0).Value) AndAlso
                   Not String.IsNullOrEmpty(Line.Cells(0).Value.ToString.Trim) Then
                    atLeastOneHiddenVariabledFilled = True
                    Exit For
                End If
            Next
            ' The notice comes after both settings are written, so it never prevents saving.
            If Not AesCrypt.MasterPasswordIsSet And atLeastOneHiddenVariabledFilled Then MsgBox(My.Resources.TemplateVarsFilledWithOutMasterPasswordNotice, MsgBoxStyle.Exclamation, My.Resources.NoticeTitle)
        End If
    End Sub

    ''' <summary>
    ''' Cleans a plain-grid name when the user leaves a name cell that still has its editing
    ''' control. Casing is set back to Normal before the text is rewritten. EditingControlShowing
    ''' only ever switches casing to Upper, so without this reset the shared text box could keep
    ''' upper-casing value cells. Matches of the resource regex are removed, and a non-empty result
    ''' is wrapped in the start and end markers; a name left empty stays empty.
    ''' </summary>
    Private Sub dgvConnectionsTemplVars_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dgvConnectionsTemplVars.CellLeave
        Dim dgvComboBoxEditingControl As TextBox = CType(dgvConnectionsTemplVars.EditingControl, TextBox)
        If dgvComboBoxEditingControl IsNot Nothing AndAlso dgvConnectionsTemplVars.CurrentCell.ColumnIndex = 0 Then
            dgvComboBoxEditingControl.CharacterCasing = CharacterCasing.Normal
            dgvComboBoxEditingControl.Text = Regex.Replace(dgvComboBoxEditingControl.Text, My.Resources.templVarNames_MustBeUpper, "")
            If Not String.IsNullOrEmpty(dgvComboBoxEditingControl.Text) Then
                dgvComboBoxEditingControl.Text = My.Resources.templVarToEnclosingChar & dgvComboBoxEditingControl.Text & My.Resources.templVarEndcosingChar
            End If
        End If
        ' CType yields Nothing when no edit is active, and then the cell's stored value is cleaned
        ' directly.
        If dgvComboBoxEditingControl Is Nothing AndAlso dgvConnectionsTemplVars.CurrentCell.ColumnIndex = 0 Then cleanNameCell(dgvConnectionsTemplVars.CurrentCell)

    End Sub
    ''' <summary>
    ''' Same cleaning as the plain-grid handler, applied to the hidden grid's name column.
    ''' </summary>
    Private Sub dgvHiddenConnectionsTemplVars_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dgvConnectionsHiddenTemplVars.CellLeave
        Dim dgvComboBoxEditingControl As TextBox = CType(dgvConnectionsHiddenTemplVars.EditingControl, TextBox)
        If dgvComboBoxEditingControl IsNot Nothing AndAlso dgvConnectionsHiddenTemplVars.CurrentCell.ColumnIndex = 0 Then
            dgvComboBoxEditingControl.CharacterCasing = CharacterCasing.Normal
            dgvComboBoxEditingControl.Text = Regex.Replace(dgvComboBoxEditingControl.Text, My.Resources.templVarNames_MustBeUpper, "")
            If Not String.IsNullOrEmpty(dgvComboBoxEditingControl.Text) Then
                dgvComboBoxEditingControl.Text = My.Resources.templVarToEnclosingChar & dgvComboBoxEditingControl.Text & My.Resources.templVarEndcosingChar
            End If
        End If
        If dgvComboBoxEditingControl Is Nothing AndAlso dgvConnectionsHiddenTemplVars.CurrentCell.ColumnIndex = 0 Then cleanNameCell(dgvConnectionsHiddenTemplVars.CurrentCell)

    End Sub

    ''' <summary>
    ''' Mono's grid has already ended the edit when CellLeave comes (no editing control), so there
    ''' the name is cleaned and wrapped in the cell itself, by the same rule.
    ''' </summary>
    Private Shared Sub cleanNameCell(cell As DataGridViewCell)
        ' Convert.ToString turns a Nothing value into an empty string, so an empty cell stays
        ' empty and is not wrapped.
        Dim name As String = Regex.Replace(Convert.ToString(cell.Value), My.Resources.templVarNames_MustBeUpper, "")
        Dim cleaned As String = If(String.IsNullOrEmpty(name), name, My.Resources.templVarToEnclosingChar & name & My.Resources.templVarEndcosingChar)
        ' The value is written only when the cleaned text differs, so an unchanged cell is not
        ' reassigned.
        If Convert.ToString(cell.Value) <> cleaned Then cell.Value = cleaned
    End Sub

    ''' <summary>
    ''' Upper-casing applies only while a name (column 0) is being typed; the CellLeave handler
    ''' resets it.
    ''' </summary>
    Private Sub dgvConnectionsTemplVars_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvConnectionsTemplVars.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            Dim tb As TextBox = CType(dgvConnectionsTemplVars.EditingControl, TextBox)

            If tb IsNot Nothing AndAlso dgvConnectionsTemplVars.CurrentCell.ColumnIndex = 0 Then
                tb.CharacterCasing = CharacterCasing.Upper
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hidden-grid counterpart of the casing rule above.
    ''' </summary>
    Private Sub dgvConnectionsHiddenTemplVars_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvConnectionsHiddenTemplVars.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            Dim tb As TextBox = CType(dgvConnectionsHiddenTemplVars.EditingControl, TextBox)

            If tb IsNot Nothing AndAlso dgvConnectionsHiddenTemplVars.CurrentCell.ColumnIndex = 0 Then
                tb.CharacterCasing = CharacterCasing.Upper
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting DialogResult first is what makes FormClosing save the grids.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' With Cancel, FormClosing skips saving, so all grid edits are discarded.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Without a master password, only a notice is shown and values stay masked. Otherwise the
    ''' password dialog is shown again after each wrong entry, until the password matches or the
    ''' dialog is closed without OK. A match unmasks the value column for the rest of this form's
    ''' life.
    ''' </summary>
    Private Sub btnHiddenVarShow_Click(sender As Object, e As EventArgs) Handles btnHiddenVarShow.Click
        'Display hidden variables
        If AesCrypt.MasterPasswordIsSet() Then
            Dim MasterPasswordIsValid As Boolean = False
            While Not MasterPasswordIsValid
                ' A fresh dialog is created for each attempt, and Using disposes it even when
                ' Continue While or Exit While leaves the block.
                Using f As New AskMasterPasswordAfterAppLaunch
                    If f.ShowDialog = DialogResult.OK Then
                        'Check for correct password
                        If Not AesCrypt.SecureStringEqualsSecureString(Runtime.MasterPasswordSecureString, f.EnteredPassword) Then
                            Continue While
                        Else
                            MasterPasswordIsValid = True
                            CType(dgvConnectionsHiddenTemplVars.Columns.Item(1),
                                  DataGridViewPasswordTextBoxColumn).UseSystemPasswordChar = False
                            ' Refresh redraws the cells that are already shown, so the values
                            ' appear unmasked straight away.
                            dgvConnectionsHiddenTemplVars.Refresh()
                        End If
                    Else
                        Exit While
                    End If
                End Using
            End While
            If MasterPasswordIsValid Then
                ' The button is disabled after success, so the prompt is not offered again once
                ' values are visible.
                btnHiddenVarShow.Enabled = False
            End If
        Else
            MsgBox(My.Resources.TemplVarsHiddenAreSetButNoMasterPasswordSetYet, MsgBoxStyle.Exclamation, My.Resources.NoticeTitle)
        End If
    End Sub

    ''' <summary>
    ''' Does nothing without a current row or on the new row. A row with a blank name is removed at
    ''' once; a named row is removed only after the user confirms. Removal changes only the grid,
    ''' and settings change only when the form closes with OK.
    ''' </summary>
    Private Sub btnVarDelete_Click(sender As Object, e As EventArgs) Handles btnVarDelete.Click
        If dgvConnectionsTemplVars.CurrentRow IsNot Nothing Then
            If Not dgvConnectionsTemplVars.CurrentRow.IsNewRow Then
                Dim variable As String = Convert.ToString(dgvConnectionsTemplVars.CurrentRow.Cells(0).Value)
                If Not String.IsNullOrWhiteSpace(variable) Then
                    If MessageBox.Show(String.Format(My.Resources.TemplateVariableIsBeingDeleted, variable),
                       My.Resources.TemplateVariableIsBeingDeleted_Title, MessageBoxButtons.OKCancel,
                       MessageBoxIcon.Warning) = DialogResult.OK Then
                        dgvConnectionsTemplVars.Rows.Remove(dgvConnectionsTemplVars.CurrentRow)
                    End If
                Else
                    dgvConnectionsTemplVars.Rows.Remove(dgvConnectionsTemplVars.CurrentRow)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same deletion rules, applied to the hidden grid.
    ''' </summary>
    Private Sub btnVarDeleteHidden_Click(sender As Object, e As EventArgs) Handles btnVarHiddenDelete.Click
        If dgvConnectionsHiddenTemplVars.CurrentRow IsNot Nothing Then
            If Not dgvConnectionsHiddenTemplVars.CurrentRow.IsNewRow Then
                Dim variable As String = Convert.ToString(dgvConnectionsHiddenTemplVars.CurrentRow.Cells(0).Value)
                If Not String.IsNullOrWhiteSpace(variable) Then
                    If MessageBox.Show(String.Format(My.Resources.TemplateVariableIsBeingDeleted, variable),
                       My.Resources.TemplateVariableIsBeingDeleted_Title, MessageBoxButtons.OKCancel,
                       MessageBoxIcon.Warning) = DialogResult.OK Then
                        dgvConnectionsHiddenTemplVars.Rows.Remove(dgvConnectionsHiddenTemplVars.CurrentRow)
                    End If
                Else
                    dgvConnectionsHiddenTemplVars.Rows.Remove(dgvConnectionsHiddenTemplVars.CurrentRow)
                End If
            End If
        End If
    End Sub
End Class

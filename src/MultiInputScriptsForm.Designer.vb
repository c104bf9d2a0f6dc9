<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiInputScriptsForm
    Inherits BaseForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lbxScripts = New System.Windows.Forms.ListBox()
        Me.dgvButtons = New System.Windows.Forms.DataGridView()
        Me.btnScriptLoad = New System.Windows.Forms.Button()
        Me.btnScriptsSave = New System.Windows.Forms.Button()
        Me.btnScriptNew = New System.Windows.Forms.Button()
        Me.btnScriptsDelete = New System.Windows.Forms.Button()
        Me.btnButtonSet = New System.Windows.Forms.Button()
        Me.btnButtonUnset = New System.Windows.Forms.Button()
        Me.tbxScript = New WinSSHTerm.FixedRichTextBox()
        Me.cmsScript = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnButtonDel = New System.Windows.Forms.Button()
        Me.btnButtonRename = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.btnScriptsRename = New System.Windows.Forms.Button()
        Me.tbxSearch = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cbxSearchInScript = New System.Windows.Forms.CheckBox()
        CType(Me.dgvButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsScript.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbxScripts
        '
        Me.lbxScripts.FormattingEnabled = True
        Me.lbxScripts.Location = New System.Drawing.Point(12, 38)
        Me.lbxScripts.Name = "lbxScripts"
        Me.lbxScripts.Size = New System.Drawing.Size(205, 173)
        Me.lbxScripts.TabIndex = 6
        '
        'dgvButtons
        '
        Me.dgvButtons.AllowUserToAddRows = False
        Me.dgvButtons.AllowUserToDeleteRows = False
        Me.dgvButtons.AllowUserToResizeRows = False
        Me.dgvButtons.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvButtons.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvButtons.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvButtons.Location = New System.Drawing.Point(274, 12)
        Me.dgvButtons.MultiSelect = False
        Me.dgvButtons.Name = "dgvButtons"
        Me.dgvButtons.ReadOnly = True
        Me.dgvButtons.RowHeadersVisible = False
        Me.dgvButtons.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvButtons.Size = New System.Drawing.Size(240, 173)
        Me.dgvButtons.TabIndex = 4
        '
        'btnScriptLoad
        '
        Me.btnScriptLoad.Location = New System.Drawing.Point(223, 41)
        Me.btnScriptLoad.Name = "btnScriptLoad"
        Me.btnScriptLoad.Size = New System.Drawing.Size(44, 23)
        Me.btnScriptLoad.TabIndex = 29
        Me.btnScriptLoad.Text = "Load"
        Me.btnScriptLoad.UseVisualStyleBackColor = True
        '
        'btnScriptsSave
        '
        Me.btnScriptsSave.Location = New System.Drawing.Point(223, 70)
        Me.btnScriptsSave.Name = "btnScriptsSave"
        Me.btnScriptsSave.Size = New System.Drawing.Size(44, 23)
        Me.btnScriptsSave.TabIndex = 32
        Me.btnScriptsSave.Text = "Save"
        Me.btnScriptsSave.UseVisualStyleBackColor = True
        '
        'btnScriptNew
        '
        Me.btnScriptNew.Location = New System.Drawing.Point(223, 99)
        Me.btnScriptNew.Name = "btnScriptNew"
        Me.btnScriptNew.Size = New System.Drawing.Size(44, 23)
        Me.btnScriptNew.TabIndex = 33
        Me.btnScriptNew.Text = "New"
        Me.btnScriptNew.UseVisualStyleBackColor = True
        '
        'btnScriptsDelete
        '
        Me.btnScriptsDelete.Location = New System.Drawing.Point(223, 128)
        Me.btnScriptsDelete.Name = "btnScriptsDelete"
        Me.btnScriptsDelete.Size = New System.Drawing.Size(44, 23)
        Me.btnScriptsDelete.TabIndex = 34
        Me.btnScriptsDelete.Text = "Del"
        Me.btnScriptsDelete.UseVisualStyleBackColor = True
        '
        'btnButtonSet
        '
        Me.btnButtonSet.Location = New System.Drawing.Point(274, 192)
        Me.btnButtonSet.Name = "btnButtonSet"
        Me.btnButtonSet.Size = New System.Drawing.Size(44, 23)
        Me.btnButtonSet.TabIndex = 35
        Me.btnButtonSet.Text = "Set"
        Me.btnButtonSet.UseVisualStyleBackColor = True
        '
        'btnButtonUnset
        '
        Me.btnButtonUnset.Location = New System.Drawing.Point(324, 192)
        Me.btnButtonUnset.Name = "btnButtonUnset"
        Me.btnButtonUnset.Size = New System.Drawing.Size(50, 23)
        Me.btnButtonUnset.TabIndex = 36
        Me.btnButtonUnset.Text = "Unset"
        Me.btnButtonUnset.UseVisualStyleBackColor = True
        '
        'tbxScript
        '
        Me.tbxScript.AcceptsTab = True
        Me.tbxScript.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbxScript.ContextMenuStrip = Me.cmsScript
        Me.tbxScript.DetectUrls = False
        Me.tbxScript.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxScript.HideSelection = False
        Me.tbxScript.Location = New System.Drawing.Point(12, 221)
        Me.tbxScript.Name = "tbxScript"
        Me.tbxScript.Size = New System.Drawing.Size(502, 173)
        Me.tbxScript.TabIndex = 39
        Me.tbxScript.Text = ""
        '
        'cmsScript
        '
        Me.cmsScript.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem})
        Me.cmsScript.Name = "cmsScript"
        Me.cmsScript.Size = New System.Drawing.Size(103, 70)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.CutToolStripMenuItem.Text = "Cut"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'btnButtonDel
        '
        Me.btnButtonDel.Location = New System.Drawing.Point(471, 192)
        Me.btnButtonDel.Name = "btnButtonDel"
        Me.btnButtonDel.Size = New System.Drawing.Size(44, 23)
        Me.btnButtonDel.TabIndex = 41
        Me.btnButtonDel.Text = "Del"
        Me.btnButtonDel.UseVisualStyleBackColor = True
        '
        'btnButtonRename
        '
        Me.btnButtonRename.Location = New System.Drawing.Point(406, 192)
        Me.btnButtonRename.Name = "btnButtonRename"
        Me.btnButtonRename.Size = New System.Drawing.Size(59, 23)
        Me.btnButtonRename.TabIndex = 42
        Me.btnButtonRename.Text = "Rename"
        Me.btnButtonRename.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(372, 400)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(68, 23)
        Me.btnClose.TabIndex = 43
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSend.Location = New System.Drawing.Point(446, 400)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(68, 23)
        Me.btnSend.TabIndex = 44
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'btnScriptsRename
        '
        Me.btnScriptsRename.Location = New System.Drawing.Point(224, 157)
        Me.btnScriptsRename.Name = "btnScriptsRename"
        Me.btnScriptsRename.Size = New System.Drawing.Size(44, 23)
        Me.btnScriptsRename.TabIndex = 45
        Me.btnScriptsRename.Text = "Rename"
        Me.btnScriptsRename.UseVisualStyleBackColor = True
        '
        'tbxSearch
        '
        Me.tbxSearch.Location = New System.Drawing.Point(12, 12)
        Me.tbxSearch.Name = "tbxSearch"
        Me.tbxSearch.Size = New System.Drawing.Size(104, 22)
        Me.tbxSearch.TabIndex = 46
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "cmsScript"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'cbxSearchInScript
        '
        Me.cbxSearchInScript.AutoSize = True
        Me.cbxSearchInScript.Location = New System.Drawing.Point(122, 14)
        Me.cbxSearchInScript.Name = "cbxSearchInScript"
        Me.cbxSearchInScript.Size = New System.Drawing.Size(104, 17)
        Me.cbxSearchInScript.TabIndex = 47
        Me.cbxSearchInScript.Text = "Search in scripts"
        Me.cbxSearchInScript.UseVisualStyleBackColor = True
        '
        'MultiInputScriptsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(527, 435)
        Me.Controls.Add(Me.cbxSearchInScript)
        Me.Controls.Add(Me.tbxSearch)
        Me.Controls.Add(Me.btnScriptsRename)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnButtonRename)
        Me.Controls.Add(Me.btnButtonDel)
        Me.Controls.Add(Me.tbxScript)
        Me.Controls.Add(Me.btnButtonUnset)
        Me.Controls.Add(Me.btnButtonSet)
        Me.Controls.Add(Me.btnScriptsDelete)
        Me.Controls.Add(Me.btnScriptNew)
        Me.Controls.Add(Me.btnScriptsSave)
        Me.Controls.Add(Me.btnScriptLoad)
        Me.Controls.Add(Me.lbxScripts)
        Me.Controls.Add(Me.dgvButtons)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.MinimizeBox = False
        Me.Name = "MultiInputScriptsForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Multi-Input Scripts"
        CType(Me.dgvButtons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsScript.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbxScripts As ListBox
    Friend WithEvents dgvButtons As DataGridView
    Friend WithEvents btnScriptLoad As Button
    Friend WithEvents btnScriptsSave As Button
    Friend WithEvents btnScriptNew As Button
    Friend WithEvents btnScriptsDelete As Button
    Friend WithEvents btnButtonSet As Button
    Friend WithEvents btnButtonUnset As Button
    Friend WithEvents tbxScript As RichTextBox
    Friend WithEvents btnButtonDel As Button
    Friend WithEvents btnButtonRename As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents btnSend As Button
    Friend WithEvents btnScriptsRename As Button
    Friend WithEvents cmsScript As ContextMenuStrip
    Friend WithEvents CutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tbxSearch As TextBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents cbxSearchInScript As CheckBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PreferencesColorSchemesForm
    Inherits WinSSHTerm.BaseForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.dgvColorSchemeColors = New System.Windows.Forms.DataGridView()
        Me.colorIdColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colorNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbxColorSchemes = New System.Windows.Forms.ListBox()
        Me.dgvTabColors = New System.Windows.Forms.DataGridView()
        Me.columnName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnLoadFromRegFile = New System.Windows.Forms.Button()
        Me.btnRename = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTabColor = New System.Windows.Forms.Label()
        Me.btnSetDefaultTabColorsDark = New System.Windows.Forms.Button()
        Me.ofdPuTTYRegFile = New System.Windows.Forms.OpenFileDialog()
        Me.btnSetDarkScheme = New System.Windows.Forms.Button()
        Me.btnSetLightScheme = New System.Windows.Forms.Button()
        Me.btnSetDefaultTabColorsLight = New System.Windows.Forms.Button()
        Me.btnCopyToClipboard = New System.Windows.Forms.Button()
        CType(Me.dgvColorSchemeColors, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvTabColors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvColorSchemeColors
        '
        Me.dgvColorSchemeColors.AllowUserToAddRows = False
        Me.dgvColorSchemeColors.AllowUserToDeleteRows = False
        Me.dgvColorSchemeColors.AllowUserToResizeColumns = False
        Me.dgvColorSchemeColors.AllowUserToResizeRows = False
        Me.dgvColorSchemeColors.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvColorSchemeColors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvColorSchemeColors.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colorIdColumn, Me.colorNameColumn})
        Me.dgvColorSchemeColors.Location = New System.Drawing.Point(176, 12)
        Me.dgvColorSchemeColors.Name = "dgvColorSchemeColors"
        Me.dgvColorSchemeColors.RowHeadersVisible = False
        Me.dgvColorSchemeColors.Size = New System.Drawing.Size(403, 298)
        Me.dgvColorSchemeColors.TabIndex = 1
        '
        'colorIdColumn
        '
        Me.colorIdColumn.FillWeight = 50.76142!
        Me.colorIdColumn.HeaderText = "Id"
        Me.colorIdColumn.Name = "colorIdColumn"
        Me.colorIdColumn.ReadOnly = True
        '
        'colorNameColumn
        '
        Me.colorNameColumn.FillWeight = 149.2386!
        Me.colorNameColumn.HeaderText = "Name"
        Me.colorNameColumn.MinimumWidth = 130
        Me.colorNameColumn.Name = "colorNameColumn"
        Me.colorNameColumn.ReadOnly = True
        '
        'lbxColorSchemes
        '
        Me.lbxColorSchemes.FormattingEnabled = True
        Me.lbxColorSchemes.Location = New System.Drawing.Point(12, 12)
        Me.lbxColorSchemes.Name = "lbxColorSchemes"
        Me.lbxColorSchemes.Size = New System.Drawing.Size(158, 95)
        Me.lbxColorSchemes.TabIndex = 2
        '
        'dgvTabColors
        '
        Me.dgvTabColors.AllowUserToAddRows = False
        Me.dgvTabColors.AllowUserToDeleteRows = False
        Me.dgvTabColors.AllowUserToResizeColumns = False
        Me.dgvTabColors.AllowUserToResizeRows = False
        Me.dgvTabColors.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvTabColors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTabColors.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.columnName})
        Me.dgvTabColors.Location = New System.Drawing.Point(176, 340)
        Me.dgvTabColors.Name = "dgvTabColors"
        Me.dgvTabColors.RowHeadersVisible = False
        Me.dgvTabColors.Size = New System.Drawing.Size(403, 92)
        Me.dgvTabColors.TabIndex = 3
        '
        'columnName
        '
        Me.columnName.HeaderText = "Name"
        Me.columnName.Name = "columnName"
        Me.columnName.ReadOnly = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(504, 438)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 4
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(423, 438)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnLoadFromRegFile
        '
        Me.btnLoadFromRegFile.Location = New System.Drawing.Point(83, 113)
        Me.btnLoadFromRegFile.Name = "btnLoadFromRegFile"
        Me.btnLoadFromRegFile.Size = New System.Drawing.Size(87, 23)
        Me.btnLoadFromRegFile.TabIndex = 6
        Me.btnLoadFromRegFile.Text = "Import .reg-File"
        Me.btnLoadFromRegFile.UseVisualStyleBackColor = True
        '
        'btnRename
        '
        Me.btnRename.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRename.Location = New System.Drawing.Point(12, 113)
        Me.btnRename.Name = "btnRename"
        Me.btnRename.Size = New System.Drawing.Size(59, 23)
        Me.btnRename.TabIndex = 43
        Me.btnRename.Text = "Rename"
        Me.btnRename.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Id"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 200
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 200
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 400
        '
        'lblTabColor
        '
        Me.lblTabColor.AutoSize = True
        Me.lblTabColor.Location = New System.Drawing.Point(173, 324)
        Me.lblTabColor.Name = "lblTabColor"
        Me.lblTabColor.Size = New System.Drawing.Size(284, 13)
        Me.lblTabColor.TabIndex = 44
        Me.lblTabColor.Text = "Default Tab Colors for terminals (RGB values from 0-255)"
        '
        'btnSetDefaultTabColorsDark
        '
        Me.btnSetDefaultTabColorsDark.Location = New System.Drawing.Point(59, 340)
        Me.btnSetDefaultTabColorsDark.Name = "btnSetDefaultTabColorsDark"
        Me.btnSetDefaultTabColorsDark.Size = New System.Drawing.Size(111, 23)
        Me.btnSetDefaultTabColorsDark.TabIndex = 45
        Me.btnSetDefaultTabColorsDark.Text = "Dark Scheme"
        Me.btnSetDefaultTabColorsDark.UseVisualStyleBackColor = True
        '
        'ofdPuTTYRegFile
        '
        Me.ofdPuTTYRegFile.FileName = "PuTTY sessions.reg"
        '
        'btnSetDarkScheme
        '
        Me.btnSetDarkScheme.Location = New System.Drawing.Point(34, 258)
        Me.btnSetDarkScheme.Name = "btnSetDarkScheme"
        Me.btnSetDarkScheme.Size = New System.Drawing.Size(136, 23)
        Me.btnSetDarkScheme.TabIndex = 46
        Me.btnSetDarkScheme.Text = "Set Dark Scheme"
        Me.btnSetDarkScheme.UseVisualStyleBackColor = True
        '
        'btnSetLightScheme
        '
        Me.btnSetLightScheme.Location = New System.Drawing.Point(34, 287)
        Me.btnSetLightScheme.Name = "btnSetLightScheme"
        Me.btnSetLightScheme.Size = New System.Drawing.Size(136, 23)
        Me.btnSetLightScheme.TabIndex = 47
        Me.btnSetLightScheme.Text = "Set Light Scheme"
        Me.btnSetLightScheme.UseVisualStyleBackColor = True
        '
        'btnSetDefaultTabColorsLight
        '
        Me.btnSetDefaultTabColorsLight.Location = New System.Drawing.Point(59, 369)
        Me.btnSetDefaultTabColorsLight.Name = "btnSetDefaultTabColorsLight"
        Me.btnSetDefaultTabColorsLight.Size = New System.Drawing.Size(111, 23)
        Me.btnSetDefaultTabColorsLight.TabIndex = 48
        Me.btnSetDefaultTabColorsLight.Text = "Light Scheme"
        Me.btnSetDefaultTabColorsLight.UseVisualStyleBackColor = True
        '
        'btnCopyToClipboard
        '
        Me.btnCopyToClipboard.Location = New System.Drawing.Point(2, 229)
        Me.btnCopyToClipboard.Name = "btnCopyToClipboard"
        Me.btnCopyToClipboard.Size = New System.Drawing.Size(168, 23)
        Me.btnCopyToClipboard.TabIndex = 49
        Me.btnCopyToClipboard.Text = "Save to Clipboard"
        Me.btnCopyToClipboard.UseVisualStyleBackColor = True
        '
        'PreferencesColorSchemesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(591, 472)
        Me.Controls.Add(Me.btnCopyToClipboard)
        Me.Controls.Add(Me.btnSetDefaultTabColorsLight)
        Me.Controls.Add(Me.btnSetLightScheme)
        Me.Controls.Add(Me.btnSetDarkScheme)
        Me.Controls.Add(Me.btnSetDefaultTabColorsDark)
        Me.Controls.Add(Me.lblTabColor)
        Me.Controls.Add(Me.btnRename)
        Me.Controls.Add(Me.btnLoadFromRegFile)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.dgvTabColors)
        Me.Controls.Add(Me.lbxColorSchemes)
        Me.Controls.Add(Me.dgvColorSchemeColors)
        Me.Font = New System.Drawing.Font(Language.FontName, 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PreferencesColorSchemesForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Terminal Colors"
        CType(Me.dgvColorSchemeColors, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTabColors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvColorSchemeColors As DataGridView
    Friend WithEvents lbxColorSchemes As ListBox
    Friend WithEvents dgvTabColors As DataGridView
    Friend WithEvents btnOk As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnLoadFromRegFile As Button
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents btnRename As Button
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents columnName As DataGridViewTextBoxColumn
    Friend WithEvents colorIdColumn As DataGridViewTextBoxColumn
    Friend WithEvents colorNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents lblTabColor As Label
    Friend WithEvents btnSetDefaultTabColorsDark As Button
    Friend WithEvents ofdPuTTYRegFile As OpenFileDialog
    Friend WithEvents btnSetDarkScheme As Button
    Friend WithEvents btnSetLightScheme As Button
    Friend WithEvents btnSetDefaultTabColorsLight As Button
    Friend WithEvents btnCopyToClipboard As Button
End Class

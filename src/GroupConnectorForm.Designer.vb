<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GroupConnectorForm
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
        Me.btnExit = New System.Windows.Forms.Button()
        Me.lbxConnections = New System.Windows.Forms.ListBox()
        Me.btnGeneralSelect = New System.Windows.Forms.Button()
        Me.lbxGeneral = New System.Windows.Forms.ListBox()
        Me.lbxAdmiral = New System.Windows.Forms.ListBox()
        Me.btnAdmiralSelect = New System.Windows.Forms.Button()
        Me.btnAdmiralSonSelect = New System.Windows.Forms.Button()
        Me.lbxAdmiralSon = New System.Windows.Forms.ListBox()
        Me.lbxGeneralSon = New System.Windows.Forms.ListBox()
        Me.btnGeneralSonSelect = New System.Windows.Forms.Button()
        Me.lbxGroups = New System.Windows.Forms.ListBox()
        Me.btnGroupsLoad = New System.Windows.Forms.Button()
        Me.btnGroupsSave = New System.Windows.Forms.Button()
        Me.btnGroupsNew = New System.Windows.Forms.Button()
        Me.btnGroupsDelete = New System.Windows.Forms.Button()
        Me.btnGeneralUp = New System.Windows.Forms.Button()
        Me.btnGeneralRemove = New System.Windows.Forms.Button()
        Me.btnGeneralDown = New System.Windows.Forms.Button()
        Me.btnAdmiralUp = New System.Windows.Forms.Button()
        Me.btnAdmiralRemove = New System.Windows.Forms.Button()
        Me.btnAdmiralDown = New System.Windows.Forms.Button()
        Me.btnAdmiralSonUp = New System.Windows.Forms.Button()
        Me.btnAdmiralSonRemove = New System.Windows.Forms.Button()
        Me.btnAdmiralSonDown = New System.Windows.Forms.Button()
        Me.btnGeneralSonUp = New System.Windows.Forms.Button()
        Me.btnGeneralSonRemove = New System.Windows.Forms.Button()
        Me.btnGeneralSonDown = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.cbCloseOpenConnections = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(588, 534)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(68, 23)
        Me.btnExit.TabIndex = 12
        Me.btnExit.Text = "Beenden"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'lbxConnections
        '
        Me.lbxConnections.FormattingEnabled = True
        Me.lbxConnections.Location = New System.Drawing.Point(13, 237)
        Me.lbxConnections.Name = "lbxConnections"
        Me.lbxConnections.Size = New System.Drawing.Size(287, 290)
        Me.lbxConnections.TabIndex = 13
        '
        'btnGeneralSelect
        '
        Me.btnGeneralSelect.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnGeneralSelect.Font = New System.Drawing.Font("Wingdings 3", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGeneralSelect.Location = New System.Drawing.Point(306, 25)
        Me.btnGeneralSelect.Name = "btnGeneralSelect"
        Me.btnGeneralSelect.Size = New System.Drawing.Size(47, 23)
        Me.btnGeneralSelect.TabIndex = 20
        Me.btnGeneralSelect.Text = "P"
        Me.btnGeneralSelect.UseVisualStyleBackColor = True
        '
        'lbxGeneral
        '
        Me.lbxGeneral.FormattingEnabled = True
        Me.lbxGeneral.Location = New System.Drawing.Point(359, 25)
        Me.lbxGeneral.Name = "lbxGeneral"
        Me.lbxGeneral.Size = New System.Drawing.Size(297, 121)
        Me.lbxGeneral.TabIndex = 21
        '
        'lbxAdmiral
        '
        Me.lbxAdmiral.FormattingEnabled = True
        Me.lbxAdmiral.Location = New System.Drawing.Point(359, 152)
        Me.lbxAdmiral.Name = "lbxAdmiral"
        Me.lbxAdmiral.Size = New System.Drawing.Size(297, 121)
        Me.lbxAdmiral.TabIndex = 22
        '
        'btnAdmiralSelect
        '
        Me.btnAdmiralSelect.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnAdmiralSelect.Font = New System.Drawing.Font("Wingdings 3", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdmiralSelect.Location = New System.Drawing.Point(306, 152)
        Me.btnAdmiralSelect.Name = "btnAdmiralSelect"
        Me.btnAdmiralSelect.Size = New System.Drawing.Size(47, 23)
        Me.btnAdmiralSelect.TabIndex = 23
        Me.btnAdmiralSelect.Text = "P"
        Me.btnAdmiralSelect.UseVisualStyleBackColor = True
        '
        'btnAdmiralSonSelect
        '
        Me.btnAdmiralSonSelect.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnAdmiralSonSelect.Font = New System.Drawing.Font("Wingdings 3", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdmiralSonSelect.Location = New System.Drawing.Point(306, 279)
        Me.btnAdmiralSonSelect.Name = "btnAdmiralSonSelect"
        Me.btnAdmiralSonSelect.Size = New System.Drawing.Size(47, 23)
        Me.btnAdmiralSonSelect.TabIndex = 27
        Me.btnAdmiralSonSelect.Text = "P"
        Me.btnAdmiralSonSelect.UseVisualStyleBackColor = True
        '
        'lbxAdmiralSon
        '
        Me.lbxAdmiralSon.FormattingEnabled = True
        Me.lbxAdmiralSon.Location = New System.Drawing.Point(359, 279)
        Me.lbxAdmiralSon.Name = "lbxAdmiralSon"
        Me.lbxAdmiralSon.Size = New System.Drawing.Size(297, 121)
        Me.lbxAdmiralSon.TabIndex = 26
        '
        'lbxGeneralSon
        '
        Me.lbxGeneralSon.FormattingEnabled = True
        Me.lbxGeneralSon.Location = New System.Drawing.Point(359, 406)
        Me.lbxGeneralSon.Name = "lbxGeneralSon"
        Me.lbxGeneralSon.Size = New System.Drawing.Size(297, 121)
        Me.lbxGeneralSon.TabIndex = 25
        '
        'btnGeneralSonSelect
        '
        Me.btnGeneralSonSelect.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnGeneralSonSelect.Font = New System.Drawing.Font("Wingdings 3", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGeneralSonSelect.Location = New System.Drawing.Point(306, 406)
        Me.btnGeneralSonSelect.Name = "btnGeneralSonSelect"
        Me.btnGeneralSonSelect.Size = New System.Drawing.Size(47, 23)
        Me.btnGeneralSonSelect.TabIndex = 24
        Me.btnGeneralSonSelect.Text = "P"
        Me.btnGeneralSonSelect.UseVisualStyleBackColor = True
        '
        'lbxGroups
        '
        Me.lbxGroups.FormattingEnabled = True
        Me.lbxGroups.Location = New System.Drawing.Point(12, 25)
        Me.lbxGroups.Name = "lbxGroups"
        Me.lbxGroups.Size = New System.Drawing.Size(201, 186)
        Me.lbxGroups.TabIndex = 19
        '
        'btnGroupsLoad
        '
        Me.btnGroupsLoad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnGroupsLoad.Location = New System.Drawing.Point(219, 25)
        Me.btnGroupsLoad.Name = "btnGroupsLoad"
        Me.btnGroupsLoad.Size = New System.Drawing.Size(51, 23)
        Me.btnGroupsLoad.TabIndex = 28
        Me.btnGroupsLoad.Text = "Laden"
        Me.btnGroupsLoad.UseVisualStyleBackColor = True
        '
        'btnGroupsSave
        '
        Me.btnGroupsSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnGroupsSave.Location = New System.Drawing.Point(219, 54)
        Me.btnGroupsSave.Name = "btnGroupsSave"
        Me.btnGroupsSave.Size = New System.Drawing.Size(51, 23)
        Me.btnGroupsSave.TabIndex = 31
        Me.btnGroupsSave.Text = "Save"
        Me.btnGroupsSave.UseVisualStyleBackColor = True
        '
        'btnGroupsNew
        '
        Me.btnGroupsNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnGroupsNew.Location = New System.Drawing.Point(219, 83)
        Me.btnGroupsNew.Name = "btnGroupsNew"
        Me.btnGroupsNew.Size = New System.Drawing.Size(51, 23)
        Me.btnGroupsNew.TabIndex = 32
        Me.btnGroupsNew.Text = "Neu"
        Me.btnGroupsNew.UseVisualStyleBackColor = True
        '
        'btnGroupsDelete
        '
        Me.btnGroupsDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnGroupsDelete.Location = New System.Drawing.Point(219, 112)
        Me.btnGroupsDelete.Name = "btnGroupsDelete"
        Me.btnGroupsDelete.Size = New System.Drawing.Size(51, 23)
        Me.btnGroupsDelete.TabIndex = 33
        Me.btnGroupsDelete.Text = "Entf."
        Me.btnGroupsDelete.UseVisualStyleBackColor = True
        '
        'btnGeneralUp
        '
        Me.btnGeneralUp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnGeneralUp.Location = New System.Drawing.Point(306, 83)
        Me.btnGeneralUp.Name = "btnGeneralUp"
        Me.btnGeneralUp.Size = New System.Drawing.Size(47, 23)
        Me.btnGeneralUp.TabIndex = 34
        Me.btnGeneralUp.Text = "O"
        Me.btnGeneralUp.UseVisualStyleBackColor = True
        '
        'btnGeneralRemove
        '
        Me.btnGeneralRemove.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnGeneralRemove.Location = New System.Drawing.Point(306, 54)
        Me.btnGeneralRemove.Name = "btnGeneralRemove"
        Me.btnGeneralRemove.Size = New System.Drawing.Size(47, 23)
        Me.btnGeneralRemove.TabIndex = 36
        Me.btnGeneralRemove.Text = "t"
        Me.btnGeneralRemove.UseVisualStyleBackColor = True
        '
        'btnGeneralDown
        '
        Me.btnGeneralDown.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnGeneralDown.Location = New System.Drawing.Point(306, 112)
        Me.btnGeneralDown.Name = "btnGeneralDown"
        Me.btnGeneralDown.Size = New System.Drawing.Size(47, 23)
        Me.btnGeneralDown.TabIndex = 35
        Me.btnGeneralDown.Text = "N"
        Me.btnGeneralDown.UseVisualStyleBackColor = True
        '
        'btnAdmiralUp
        '
        Me.btnAdmiralUp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnAdmiralUp.Location = New System.Drawing.Point(306, 210)
        Me.btnAdmiralUp.Name = "btnAdmiralUp"
        Me.btnAdmiralUp.Size = New System.Drawing.Size(47, 23)
        Me.btnAdmiralUp.TabIndex = 37
        Me.btnAdmiralUp.Text = "O"
        Me.btnAdmiralUp.UseVisualStyleBackColor = True
        '
        'btnAdmiralRemove
        '
        Me.btnAdmiralRemove.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnAdmiralRemove.Location = New System.Drawing.Point(306, 181)
        Me.btnAdmiralRemove.Name = "btnAdmiralRemove"
        Me.btnAdmiralRemove.Size = New System.Drawing.Size(47, 23)
        Me.btnAdmiralRemove.TabIndex = 39
        Me.btnAdmiralRemove.Text = "t"
        Me.btnAdmiralRemove.UseVisualStyleBackColor = True
        '
        'btnAdmiralDown
        '
        Me.btnAdmiralDown.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnAdmiralDown.Location = New System.Drawing.Point(306, 239)
        Me.btnAdmiralDown.Name = "btnAdmiralDown"
        Me.btnAdmiralDown.Size = New System.Drawing.Size(47, 23)
        Me.btnAdmiralDown.TabIndex = 38
        Me.btnAdmiralDown.Text = "N"
        Me.btnAdmiralDown.UseVisualStyleBackColor = True
        '
        'btnAdmiralSonUp
        '
        Me.btnAdmiralSonUp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnAdmiralSonUp.Location = New System.Drawing.Point(306, 337)
        Me.btnAdmiralSonUp.Name = "btnAdmiralSonUp"
        Me.btnAdmiralSonUp.Size = New System.Drawing.Size(47, 23)
        Me.btnAdmiralSonUp.TabIndex = 40
        Me.btnAdmiralSonUp.Text = "O"
        Me.btnAdmiralSonUp.UseVisualStyleBackColor = True
        '
        'btnAdmiralSonRemove
        '
        Me.btnAdmiralSonRemove.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnAdmiralSonRemove.Location = New System.Drawing.Point(306, 308)
        Me.btnAdmiralSonRemove.Name = "btnAdmiralSonRemove"
        Me.btnAdmiralSonRemove.Size = New System.Drawing.Size(47, 23)
        Me.btnAdmiralSonRemove.TabIndex = 42
        Me.btnAdmiralSonRemove.Text = "t"
        Me.btnAdmiralSonRemove.UseVisualStyleBackColor = True
        '
        'btnAdmiralSonDown
        '
        Me.btnAdmiralSonDown.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnAdmiralSonDown.Location = New System.Drawing.Point(306, 366)
        Me.btnAdmiralSonDown.Name = "btnAdmiralSonDown"
        Me.btnAdmiralSonDown.Size = New System.Drawing.Size(47, 23)
        Me.btnAdmiralSonDown.TabIndex = 41
        Me.btnAdmiralSonDown.Text = "N"
        Me.btnAdmiralSonDown.UseVisualStyleBackColor = True
        '
        'btnGeneralSonUp
        '
        Me.btnGeneralSonUp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnGeneralSonUp.Location = New System.Drawing.Point(306, 464)
        Me.btnGeneralSonUp.Name = "btnGeneralSonUp"
        Me.btnGeneralSonUp.Size = New System.Drawing.Size(47, 23)
        Me.btnGeneralSonUp.TabIndex = 43
        Me.btnGeneralSonUp.Text = "O"
        Me.btnGeneralSonUp.UseVisualStyleBackColor = True
        '
        'btnGeneralSonRemove
        '
        Me.btnGeneralSonRemove.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnGeneralSonRemove.Location = New System.Drawing.Point(306, 435)
        Me.btnGeneralSonRemove.Name = "btnGeneralSonRemove"
        Me.btnGeneralSonRemove.Size = New System.Drawing.Size(47, 23)
        Me.btnGeneralSonRemove.TabIndex = 45
        Me.btnGeneralSonRemove.Text = "t"
        Me.btnGeneralSonRemove.UseVisualStyleBackColor = True
        '
        'btnGeneralSonDown
        '
        Me.btnGeneralSonDown.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnGeneralSonDown.Location = New System.Drawing.Point(306, 493)
        Me.btnGeneralSonDown.Name = "btnGeneralSonDown"
        Me.btnGeneralSonDown.Size = New System.Drawing.Size(47, 23)
        Me.btnGeneralSonDown.TabIndex = 44
        Me.btnGeneralSonDown.Text = "N"
        Me.btnGeneralSonDown.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Namen:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(356, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "Allgemeine"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 221)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "Verbindungen"
        '
        'btnUp
        '
        Me.btnUp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnUp.Location = New System.Drawing.Point(219, 159)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(51, 23)
        Me.btnUp.TabIndex = 49
        Me.btnUp.Text = "O"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnDown.Location = New System.Drawing.Point(219, 188)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(51, 23)
        Me.btnDown.TabIndex = 50
        Me.btnDown.Text = "N"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'cbCloseOpenConnections
        '
        Me.cbCloseOpenConnections.AutoSize = True
        Me.cbCloseOpenConnections.Location = New System.Drawing.Point(12, 538)
        Me.cbCloseOpenConnections.Margin = New System.Windows.Forms.Padding(2)
        Me.cbCloseOpenConnections.Name = "cbCloseOpenConnections"
        Me.cbCloseOpenConnections.Size = New System.Drawing.Size(319, 17)
        Me.cbCloseOpenConnections.TabIndex = 52
        Me.cbCloseOpenConnections.Text = "Open Connections must be closed at the Opening new Groups"
        Me.cbCloseOpenConnections.UseVisualStyleBackColor = True
        '
        'GroupConnectorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(670, 569)
        Me.Controls.Add(Me.cbCloseOpenConnections)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnGeneralSonUp)
        Me.Controls.Add(Me.btnGeneralSonRemove)
        Me.Controls.Add(Me.btnGeneralSonDown)
        Me.Controls.Add(Me.btnAdmiralSonUp)
        Me.Controls.Add(Me.btnAdmiralSonRemove)
        Me.Controls.Add(Me.btnAdmiralSonDown)
        Me.Controls.Add(Me.btnAdmiralUp)
        Me.Controls.Add(Me.btnAdmiralRemove)
        Me.Controls.Add(Me.btnAdmiralDown)
        Me.Controls.Add(Me.btnGeneralUp)
        Me.Controls.Add(Me.btnGeneralRemove)
        Me.Controls.Add(Me.btnGeneralDown)
        Me.Controls.Add(Me.btnGroupsDelete)
        Me.Controls.Add(Me.btnGroupsNew)
        Me.Controls.Add(Me.btnGroupsSave)
        Me.Controls.Add(Me.btnGroupsLoad)
        Me.Controls.Add(Me.btnAdmiralSonSelect)
        Me.Controls.Add(Me.lbxAdmiralSon)
        Me.Controls.Add(Me.lbxGeneralSon)
        Me.Controls.Add(Me.btnGeneralSonSelect)
        Me.Controls.Add(Me.btnAdmiralSelect)
        Me.Controls.Add(Me.lbxAdmiral)
        Me.Controls.Add(Me.lbxGeneral)
        Me.Controls.Add(Me.btnGeneralSelect)
        Me.Controls.Add(Me.lbxGroups)
        Me.Controls.Add(Me.lbxConnections)
        Me.Controls.Add(Me.btnExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Global.WinSSHTerm.My.Resources.Resources.Group_Connector
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GroupConnectorForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Group Connector"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnExit As Button
    Friend WithEvents lbxConnections As ListBox
    Friend WithEvents btnGeneralSelect As Button
    Friend WithEvents lbxGeneral As ListBox
    Friend WithEvents lbxAdmiral As ListBox
    Friend WithEvents btnAdmiralSelect As Button
    Friend WithEvents btnAdmiralSonSelect As Button
    Friend WithEvents lbxAdmiralSon As ListBox
    Friend WithEvents lbxGeneralSon As ListBox
    Friend WithEvents btnGeneralSonSelect As Button
    Friend WithEvents lbxGroups As ListBox
    Friend WithEvents btnGroupsLoad As Button
    Friend WithEvents btnGroupsSave As Button
    Friend WithEvents btnGroupsNew As Button
    Friend WithEvents btnGroupsDelete As Button
    Friend WithEvents btnGeneralUp As Button
    Friend WithEvents btnGeneralRemove As Button
    Friend WithEvents btnGeneralDown As Button
    Friend WithEvents btnAdmiralUp As Button
    Friend WithEvents btnAdmiralRemove As Button
    Friend WithEvents btnAdmiralDown As Button
    Friend WithEvents btnAdmiralSonUp As Button
    Friend WithEvents btnAdmiralSonRemove As Button
    Friend WithEvents btnAdmiralSonDown As Button
    Friend WithEvents btnGeneralSonUp As Button
    Friend WithEvents btnGeneralSonRemove As Button
    Friend WithEvents btnGeneralSonDown As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents btnUp As Button
    Friend WithEvents btnDown As Button
    Friend WithEvents cbCloseOpenConnections As CheckBox
End Class

Partial Class PreferencesForm
    Inherits BaseForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox30 = New System.Windows.Forms.GroupBox()
        Me.rdDisableBackgrounds = New System.Windows.Forms.RadioButton()
        Me.rdEnableBackgrounds = New System.Windows.Forms.RadioButton()
        Me.GroupBox29 = New System.Windows.Forms.GroupBox()
        Me.btSelBackImageFileName = New System.Windows.Forms.Button()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.rdDockStyleDocument = New System.Windows.Forms.RadioButton()
        Me.rdDockStyleTool = New System.Windows.Forms.RadioButton()
        Me.rdDockStyleSystem = New System.Windows.Forms.RadioButton()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.rdTabLayoutBottom = New System.Windows.Forms.RadioButton()
        Me.rdTabLayoutTop = New System.Windows.Forms.RadioButton()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.lbMinPaneSize = New System.Windows.Forms.Label()
        Me.tbMinPaneSize = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rdTabBehaviorNone = New System.Windows.Forms.RadioButton()
        Me.rdTabBehaviorHighlight = New System.Windows.Forms.RadioButton()
        Me.rdTabBehaviorGradient = New System.Windows.Forms.RadioButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.lstTabAppearance = New System.Windows.Forms.ListBox()
        Me.rdTabAppearanceLight = New System.Windows.Forms.RadioButton()
        Me.rdTabAppearanceClassic = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.rdThemeSelectFolder = New System.Windows.Forms.RadioButton()
        Me.rdThemeReload = New System.Windows.Forms.RadioButton()
        Me.rdThemeFolder = New System.Windows.Forms.RadioButton()
        Me.rdThemeAutoSave = New System.Windows.Forms.RadioButton()
        Me.rdThemeSave = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btThemeBrowse = New System.Windows.Forms.Button()
        Me.tbThemePath = New System.Windows.Forms.TextBox()
        Me.cbThemeCustomPath = New System.Windows.Forms.CheckBox()
        Me.btnThemeSave = New System.Windows.Forms.Button()
        Me.btnThemeDefault = New System.Windows.Forms.Button()
        Me.txtThemeName = New System.Windows.Forms.TextBox()
        Me.lbThemeName = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cbTheme = New System.Windows.Forms.ComboBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.rdThemesReadOnly = New System.Windows.Forms.RadioButton()
        Me.rdThemesEditable = New System.Windows.Forms.RadioButton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.rdCurrentThemeGlobal = New System.Windows.Forms.RadioButton()
        Me.rdCurrentThemeLocal = New System.Windows.Forms.RadioButton()
        Me.lbDockingWindowLayout = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lbSelectBackImageExplanation = New System.Windows.Forms.Label()
        Me.tbSelBackImageFileName = New System.Windows.Forms.TextBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.ckPaginationLength = New System.Windows.Forms.CheckBox()
        Me.ckSearchBackwards = New System.Windows.Forms.CheckBox()
        Me.ckPagingLengthNo = New System.Windows.Forms.CheckBox()
        Me.btPagingLengthAskAlways = New System.Windows.Forms.Button()
        Me.ckPagingLengthYes = New System.Windows.Forms.CheckBox()
        Me.ckSearchPageLength = New System.Windows.Forms.CheckBox()
        Me.ckShowDocumentOutlineOnLoad = New System.Windows.Forms.CheckBox()
        Me.ckShowToolbarButtons = New System.Windows.Forms.CheckBox()
        Me.tbShowSessionChooserOnLoad = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btConfigBrowse = New System.Windows.Forms.Button()
        Me.tbConfigPath = New System.Windows.Forms.TextBox()
        Me.cbConfigCustomPath = New System.Windows.Forms.CheckBox()
        Me.btConfigSave = New System.Windows.Forms.Button()
        Me.cbConfigAutoSave = New System.Windows.Forms.CheckBox()
        Me.btConfigDefault = New System.Windows.Forms.Button()
        Me.tbConfigName = New System.Windows.Forms.TextBox()
        Me.lbConfigName = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.btSearchAll = New System.Windows.Forms.Button()
        Me.btReset = New System.Windows.Forms.Button()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.tbPuttyInfo = New System.Windows.Forms.TextBox()
        Me.cbPuttyInfo = New System.Windows.Forms.CheckBox()
        Me.btPuttyAskAlways = New System.Windows.Forms.Button()
        Me.lbPuttyArguments = New System.Windows.Forms.Label()
        Me.tbPuttyArguments = New System.Windows.Forms.TextBox()
        Me.btPuttyBrowse = New System.Windows.Forms.Button()
        Me.tbPuttyPath = New System.Windows.Forms.TextBox()
        Me.cbPuttyCustomPath = New System.Windows.Forms.CheckBox()
        Me.btPuttySave = New System.Windows.Forms.Button()
        Me.lbPuttyName = New System.Windows.Forms.Label()
        Me.cbPuttyAutoSave = New System.Windows.Forms.CheckBox()
        Me.tbPuttyName = New System.Windows.Forms.TextBox()
        Me.btPuttyDefault = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.btWindowsBrowse = New System.Windows.Forms.Button()
        Me.tbWindowsPath = New System.Windows.Forms.TextBox()
        Me.cbWindowsCustomPath = New System.Windows.Forms.CheckBox()
        Me.btWindowsSave = New System.Windows.Forms.Button()
        Me.lbWindowsName = New System.Windows.Forms.Label()
        Me.cbWindowsAutoSave = New System.Windows.Forms.CheckBox()
        Me.tbWindowsName = New System.Windows.Forms.TextBox()
        Me.btWindowsDefault = New System.Windows.Forms.Button()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GroupBox32 = New System.Windows.Forms.GroupBox()
        Me.btPortableBrowse = New System.Windows.Forms.Button()
        Me.tbPortablePath = New System.Windows.Forms.TextBox()
        Me.cbPortableCustomPath = New System.Windows.Forms.CheckBox()
        Me.btPortableSave = New System.Windows.Forms.Button()
        Me.lbPortableName = New System.Windows.Forms.Label()
        Me.tbPortableName = New System.Windows.Forms.TextBox()
        Me.btPortableDefault = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.btFont = New System.Windows.Forms.Button()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.btFontBrowse = New System.Windows.Forms.Button()
        Me.tbFontPath = New System.Windows.Forms.TextBox()
        Me.cbFontCustomPath = New System.Windows.Forms.CheckBox()
        Me.btFontSave = New System.Windows.Forms.Button()
        Me.lbFontName = New System.Windows.Forms.Label()
        Me.tbFontName = New System.Windows.Forms.TextBox()
        Me.btFontDefault = New System.Windows.Forms.Button()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.GroupBoxExtensions = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumnData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewPasswordTextBoxColumnData = New WinSSHTerm.DataGridViewPasswordTextBoxColumn()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumnData2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumnData4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.RadioButton13 = New System.Windows.Forms.RadioButton()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.cbNumberPrefix = New System.Windows.Forms.ComboBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.tbPasteHotkeys = New System.Windows.Forms.TextBox()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.cbAutoDetect = New System.Windows.Forms.ComboBox()
        Me.cbMultilinePaste = New System.Windows.Forms.CheckBox()
        Me.cbMarkPaste = New System.Windows.Forms.CheckBox()
        Me.cbStampDurationFormat = New System.Windows.Forms.CheckBox()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.cbShowHiddenFiles = New System.Windows.Forms.CheckBox()
        Me.cbAutostart = New System.Windows.Forms.CheckBox()
        Me.cbSortFolder = New System.Windows.Forms.ComboBox()
        Me.cbColorized = New System.Windows.Forms.CheckBox()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.CheckBox18 = New System.Windows.Forms.CheckBox()
        Me.CheckBox19 = New System.Windows.Forms.CheckBox()
        Me.CheckBox20 = New System.Windows.Forms.CheckBox()
        Me.CheckBox21 = New System.Windows.Forms.CheckBox()
        Me.CheckBox22 = New System.Windows.Forms.CheckBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.CheckBox23 = New System.Windows.Forms.CheckBox()
        Me.CheckBox24 = New System.Windows.Forms.CheckBox()
        Me.CheckBox25 = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.OpenFileDialogDataFilePath = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialogBrowseForEditor = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialogXTermJSWebUi = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialogSelectPortableConfigLocation = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialogSelectBackImage = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialogXTermJSDevelDir = New System.Windows.Forms.OpenFileDialog()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewPasswordTextBoxColumn = New WinSSHTerm.DataGridViewPasswordTextBoxColumn()
        Me.OpenFileDialogSelectPuttyExe = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialogSelectUltravncExe = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialogSelectTigervncExe = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialogSelectRemminaExe = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialogSelectMremotengExe = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialogSelectRdpExe = New System.Windows.Forms.OpenFileDialog()
        Me.btnReloadPowerShells = New System.Windows.Forms.Button()
        Me.OpenFileDialogSelectMremotengUserConfig = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox21.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBoxExtensions.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox28.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(559, 571)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox30)
        Me.TabPage1.Controls.Add(Me.GroupBox29)
        Me.TabPage1.Controls.Add(Me.GroupBox16)
        Me.TabPage1.Controls.Add(Me.GroupBox12)
        Me.TabPage1.Controls.Add(Me.GroupBox11)
        Me.TabPage1.Controls.Add(Me.GroupBox9)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.GroupBox13)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox14)
        Me.TabPage1.Controls.Add(Me.GroupBox15)
        Me.TabPage1.Controls.Add(Me.GroupBox8)
        Me.TabPage1.Controls.Add(Me.lbDockingWindowLayout)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(551, 545)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "MDI and themes"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.rdDisableBackgrounds)
        Me.GroupBox30.Controls.Add(Me.rdEnableBackgrounds)
        Me.GroupBox30.Location = New System.Drawing.Point(11, 382)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(318, 59)
        Me.GroupBox30.TabIndex = 45
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "Enable backgrounds"
        '
        'rdDisableBackgrounds
        '
        Me.rdDisableBackgrounds.AutoSize = True
        Me.rdDisableBackgrounds.Location = New System.Drawing.Point(143, 19)
        Me.rdDisableBackgrounds.Name = "rdDisableBackgrounds"
        Me.rdDisableBackgrounds.Size = New System.Drawing.Size(164, 17)
        Me.rdDisableBackgrounds.TabIndex = 24
        Me.rdDisableBackgrounds.TabStop = True
        Me.rdDisableBackgrounds.Text = "Disable backgrounds globally"
        Me.rdDisableBackgrounds.UseVisualStyleBackColor = True
        '
        'rdEnableBackgrounds
        '
        Me.rdEnableBackgrounds.AutoSize = True
        Me.rdEnableBackgrounds.Location = New System.Drawing.Point(6, 19)
        Me.rdEnableBackgrounds.Name = "rdEnableBackgrounds"
        Me.rdEnableBackgrounds.Size = New System.Drawing.Size(131, 17)
        Me.rdEnableBackgrounds.TabIndex = 23
        Me.rdEnableBackgrounds.TabStop = True
        Me.rdEnableBackgrounds.Text = "Enable backgrounds"
        Me.rdEnableBackgrounds.UseVisualStyleBackColor = True
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.btSelBackImageFileName)
        Me.GroupBox29.Location = New System.Drawing.Point(339, 489)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(203, 50)
        Me.GroupBox29.TabIndex = 43
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "Default background"
        '
        'btSelBackImageFileName
        '
        Me.btSelBackImageFileName.Location = New System.Drawing.Point(7, 19)
        Me.btSelBackImageFileName.Name = "btSelBackImageFileName"
        Me.btSelBackImageFileName.Size = New System.Drawing.Size(186, 23)
        Me.btSelBackImageFileName.TabIndex = 0
        Me.btSelBackImageFileName.Text = "Select file as background"
        Me.btSelBackImageFileName.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.rdDockStyleDocument)
        Me.GroupBox16.Controls.Add(Me.rdDockStyleTool)
        Me.GroupBox16.Controls.Add(Me.rdDockStyleSystem)
        Me.GroupBox16.Location = New System.Drawing.Point(339, 382)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(203, 101)
        Me.GroupBox16.TabIndex = 42
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Behavior of docking windows"
        '
        'rdDockStyleDocument
        '
        Me.rdDockStyleDocument.AutoSize = True
        Me.rdDockStyleDocument.Location = New System.Drawing.Point(6, 65)
        Me.rdDockStyleDocument.Name = "rdDockStyleDocument"
        Me.rdDockStyleDocument.Size = New System.Drawing.Size(111, 17)
        Me.rdDockStyleDocument.TabIndex = 22
        Me.rdDockStyleDocument.TabStop = True
        Me.rdDockStyleDocument.Text = "Document windows"
        Me.rdDockStyleDocument.UseVisualStyleBackColor = True
        '
        'rdDockStyleTool
        '
        Me.rdDockStyleTool.AutoSize = True
        Me.rdDockStyleTool.Location = New System.Drawing.Point(6, 42)
        Me.rdDockStyleTool.Name = "rdDockStyleTool"
        Me.rdDockStyleTool.Size = New System.Drawing.Size(188, 17)
        Me.rdDockStyleTool.TabIndex = 19
        Me.rdDockStyleTool.TabStop = True
        Me.rdDockStyleTool.Text = "Tool windows (recommended)"
        Me.rdDockStyleTool.UseVisualStyleBackColor = True
        '
        'rdDockStyleSystem
        '
        Me.rdDockStyleSystem.AutoSize = True
        Me.rdDockStyleSystem.Location = New System.Drawing.Point(6, 19)
        Me.rdDockStyleSystem.Name = "rdDockStyleSystem"
        Me.rdDockStyleSystem.Size = New System.Drawing.Size(188, 17)
        Me.rdDockStyleSystem.TabIndex = 17
        Me.rdDockStyleSystem.TabStop = True
        Me.rdDockStyleSystem.Text = "System and document windows"
        Me.rdDockStyleSystem.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.rdTabLayoutBottom)
        Me.GroupBox12.Controls.Add(Me.rdTabLayoutTop)
        Me.GroupBox12.Location = New System.Drawing.Point(11, 119)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(119, 69)
        Me.GroupBox12.TabIndex = 44
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Tab layout"
        '
        'rdTabLayoutBottom
        '
        Me.rdTabLayoutBottom.AutoSize = True
        Me.rdTabLayoutBottom.Location = New System.Drawing.Point(7, 42)
        Me.rdTabLayoutBottom.Name = "rdTabLayoutBottom"
        Me.rdTabLayoutBottom.Size = New System.Drawing.Size(90, 17)
        Me.rdTabLayoutBottom.TabIndex = 15
        Me.rdTabLayoutBottom.TabStop = True
        Me.rdTabLayoutBottom.Text = "Multiple rows"
        Me.rdTabLayoutBottom.UseVisualStyleBackColor = True
        '
        'rdTabLayoutTop
        '
        Me.rdTabLayoutTop.AutoSize = True
        Me.rdTabLayoutTop.Location = New System.Drawing.Point(7, 19)
        Me.rdTabLayoutTop.Name = "rdTabLayoutTop"
        Me.rdTabLayoutTop.Size = New System.Drawing.Size(99, 17)
        Me.rdTabLayoutTop.TabIndex = 14
        Me.rdTabLayoutTop.TabStop = True
        Me.rdTabLayoutTop.Text = "Single scrollable"
        Me.rdTabLayoutTop.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.RadioButton1)
        Me.GroupBox11.Controls.Add(Me.RadioButton2)
        Me.GroupBox11.Location = New System.Drawing.Point(366, 288)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(179, 88)
        Me.GroupBox11.TabIndex = 42
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = ""
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(6, 42)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(72, 17)
        Me.RadioButton1.TabIndex = 19
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = ""
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(143, 17)
        Me.RadioButton2.TabIndex = 17
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = ""
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.lbMinPaneSize)
        Me.GroupBox9.Controls.Add(Me.tbMinPaneSize)
        Me.GroupBox9.Location = New System.Drawing.Point(237, 288)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(123, 88)
        Me.GroupBox9.TabIndex = 43
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Minimum resize increment"
        '
        'lbMinPaneSize
        '
        Me.lbMinPaneSize.AutoSize = True
        Me.lbMinPaneSize.Location = New System.Drawing.Point(3, 39)
        Me.lbMinPaneSize.Name = "lbMinPaneSize"
        Me.lbMinPaneSize.Size = New System.Drawing.Size(89, 13)
        Me.lbMinPaneSize.TabIndex = 2
        Me.lbMinPaneSize.Text = "pixels horizontally"
        '
        'tbMinPaneSize
        '
        Me.tbMinPaneSize.Location = New System.Drawing.Point(6, 16)
        Me.tbMinPaneSize.Name = "tbMinPaneSize"
        Me.tbMinPaneSize.Size = New System.Drawing.Size(42, 22)
        Me.tbMinPaneSize.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rdTabBehaviorNone)
        Me.GroupBox5.Controls.Add(Me.rdTabBehaviorHighlight)
        Me.GroupBox5.Controls.Add(Me.rdTabBehaviorGradient)
        Me.GroupBox5.Location = New System.Drawing.Point(11, 288)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(220, 88)
        Me.GroupBox5.TabIndex = 41
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Tab behavior"
        '
        'rdTabBehaviorNone
        '
        Me.rdTabBehaviorNone.AutoSize = True
        Me.rdTabBehaviorNone.Location = New System.Drawing.Point(6, 65)
        Me.rdTabBehaviorNone.Name = "rdTabBehaviorNone"
        Me.rdTabBehaviorNone.Size = New System.Drawing.Size(59, 17)
        Me.rdTabBehaviorNone.TabIndex = 22
        Me.rdTabBehaviorNone.TabStop = True
        Me.rdTabBehaviorNone.Text = "ListBox"
        Me.rdTabBehaviorNone.UseVisualStyleBackColor = True
        '
        'rdTabBehaviorHighlight
        '
        Me.rdTabBehaviorHighlight.AutoSize = True
        Me.rdTabBehaviorHighlight.Location = New System.Drawing.Point(6, 42)
        Me.rdTabBehaviorHighlight.Name = "rdTabBehaviorHighlight"
        Me.rdTabBehaviorHighlight.Size = New System.Drawing.Size(189, 17)
        Me.rdTabBehaviorHighlight.TabIndex = 19
        Me.rdTabBehaviorHighlight.TabStop = True
        Me.rdTabBehaviorHighlight.Text = "Highlight active window top border"
        Me.rdTabBehaviorHighlight.UseVisualStyleBackColor = True
        '
        'rdTabBehaviorGradient
        '
        Me.rdTabBehaviorGradient.AutoSize = True
        Me.rdTabBehaviorGradient.Location = New System.Drawing.Point(6, 19)
        Me.rdTabBehaviorGradient.Name = "rdTabBehaviorGradient"
        Me.rdTabBehaviorGradient.Size = New System.Drawing.Size(123, 17)
        Me.rdTabBehaviorGradient.TabIndex = 17
        Me.rdTabBehaviorGradient.TabStop = True
        Me.rdTabBehaviorGradient.Text = "Gradient backgrounds"
        Me.rdTabBehaviorGradient.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.RadioButton3)
        Me.GroupBox7.Controls.Add(Me.RadioButton4)
        Me.GroupBox7.Controls.Add(Me.RadioButton5)
        Me.GroupBox7.Location = New System.Drawing.Point(379, 194)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(166, 88)
        Me.GroupBox7.TabIndex = 41
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = ""
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(6, 65)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(59, 17)
        Me.RadioButton3.TabIndex = 21
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "ListBox"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(85, 17)
        Me.RadioButton4.TabIndex = 21
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = ""
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(6, 42)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(133, 17)
        Me.RadioButton5.TabIndex = 17
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = ""
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.lstTabAppearance)
        Me.GroupBox13.Controls.Add(Me.rdTabAppearanceLight)
        Me.GroupBox13.Controls.Add(Me.rdTabAppearanceClassic)
        Me.GroupBox13.Location = New System.Drawing.Point(159, 194)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(214, 88)
        Me.GroupBox13.TabIndex = 40
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Tab appearance"
        '
        'lstTabAppearance
        '
        Me.lstTabAppearance.FormattingEnabled = True
        Me.lstTabAppearance.Location = New System.Drawing.Point(24, 42)
        Me.lstTabAppearance.Name = "lstTabAppearance"
        Me.lstTabAppearance.Size = New System.Drawing.Size(184, 43)
        Me.lstTabAppearance.TabIndex = 21
        '
        'rdTabAppearanceLight
        '
        Me.rdTabAppearanceLight.AutoSize = True
        Me.rdTabAppearanceLight.Location = New System.Drawing.Point(6, 44)
        Me.rdTabAppearanceLight.Name = "rdTabAppearanceLight"
        Me.rdTabAppearanceLight.Size = New System.Drawing.Size(14, 13)
        Me.rdTabAppearanceLight.TabIndex = 19
        Me.rdTabAppearanceLight.TabStop = True
        Me.rdTabAppearanceLight.UseVisualStyleBackColor = True
        '
        'rdTabAppearanceClassic
        '
        Me.rdTabAppearanceClassic.AutoSize = True
        Me.rdTabAppearanceClassic.Location = New System.Drawing.Point(6, 19)
        Me.rdTabAppearanceClassic.Name = "rdTabAppearanceClassic"
        Me.rdTabAppearanceClassic.Size = New System.Drawing.Size(118, 17)
        Me.rdTabAppearanceClassic.TabIndex = 17
        Me.rdTabAppearanceClassic.TabStop = True
        Me.rdTabAppearanceClassic.Text = "Office2000 Classic"
        Me.rdTabAppearanceClassic.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.rdThemeSelectFolder)
        Me.GroupBox6.Controls.Add(Me.rdThemeReload)
        Me.GroupBox6.Controls.Add(Me.rdThemeFolder)
        Me.GroupBox6.Controls.Add(Me.rdThemeAutoSave)
        Me.GroupBox6.Controls.Add(Me.rdThemeSave)
        Me.GroupBox6.Location = New System.Drawing.Point(136, 119)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(237, 69)
        Me.GroupBox6.TabIndex = 21
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Theme manager"
        '
        'rdThemeSelectFolder
        '
        Me.rdThemeSelectFolder.AutoSize = True
        Me.rdThemeSelectFolder.Location = New System.Drawing.Point(112, 42)
        Me.rdThemeSelectFolder.Name = "rdThemeSelectFolder"
        Me.rdThemeSelectFolder.Size = New System.Drawing.Size(100, 17)
        Me.rdThemeSelectFolder.TabIndex = 13
        Me.rdThemeSelectFolder.TabStop = True
        Me.rdThemeSelectFolder.Text = "Select folder..."
        Me.rdThemeSelectFolder.UseVisualStyleBackColor = True
        '
        'rdThemeReload
        '
        Me.rdThemeReload.AutoSize = True
        Me.rdThemeReload.Location = New System.Drawing.Point(58, 42)
        Me.rdThemeReload.Name = "rdThemeReload"
        Me.rdThemeReload.Size = New System.Drawing.Size(52, 17)
        Me.rdThemeReload.TabIndex = 12
        Me.rdThemeReload.TabStop = True
        Me.rdThemeReload.Text = "Reload"
        Me.rdThemeReload.UseVisualStyleBackColor = True
        '
        'rdThemeFolder
        '
        Me.rdThemeFolder.AutoSize = True
        Me.rdThemeFolder.Location = New System.Drawing.Point(6, 42)
        Me.rdThemeFolder.Name = "rdThemeFolder"
        Me.rdThemeFolder.Size = New System.Drawing.Size(50, 17)
        Me.rdThemeFolder.TabIndex = 11
        Me.rdThemeFolder.TabStop = True
        Me.rdThemeFolder.Text = "folder"
        Me.rdThemeFolder.UseVisualStyleBackColor = True
        '
        'rdThemeAutoSave
        '
        Me.rdThemeAutoSave.AutoSize = True
        Me.rdThemeAutoSave.Location = New System.Drawing.Point(112, 19)
        Me.rdThemeAutoSave.Name = "rdThemeAutoSave"
        Me.rdThemeAutoSave.Size = New System.Drawing.Size(101, 17)
        Me.rdThemeAutoSave.TabIndex = 10
        Me.rdThemeAutoSave.TabStop = True
        Me.rdThemeAutoSave.Text = "Autosave theme"
        Me.rdThemeAutoSave.UseVisualStyleBackColor = True
        '
        'rdThemeSave
        '
        Me.rdThemeSave.AutoSize = True
        Me.rdThemeSave.Location = New System.Drawing.Point(6, 19)
        Me.rdThemeSave.Name = "rdThemeSave"
        Me.rdThemeSave.Size = New System.Drawing.Size(99, 17)
        Me.rdThemeSave.TabIndex = 9
        Me.rdThemeSave.TabStop = True
        Me.rdThemeSave.Text = "save & create"
        Me.rdThemeSave.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.btThemeBrowse)
        Me.GroupBox1.Controls.Add(Me.tbThemePath)
        Me.GroupBox1.Controls.Add(Me.cbThemeCustomPath)
        Me.GroupBox1.Controls.Add(Me.btnThemeSave)
        Me.GroupBox1.Controls.Add(Me.btnThemeDefault)
        Me.GroupBox1.Controls.Add(Me.txtThemeName)
        Me.GroupBox1.Controls.Add(Me.lbThemeName)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 441)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(322, 98)
        Me.GroupBox1.TabIndex = 35
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = ""
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(217, 41)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(99, 23)
        Me.Button1.TabIndex = 58
        Me.Button1.Text = ""
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btThemeBrowse
        '
        Me.btThemeBrowse.Location = New System.Drawing.Point(6, 66)
        Me.btThemeBrowse.Name = "btThemeBrowse"
        Me.btThemeBrowse.Size = New System.Drawing.Size(30, 23)
        Me.btThemeBrowse.TabIndex = 57
        Me.btThemeBrowse.Text = "..."
        Me.btThemeBrowse.UseVisualStyleBackColor = True
        '
        'tbThemePath
        '
        Me.tbThemePath.Location = New System.Drawing.Point(42, 68)
        Me.tbThemePath.Name = "tbThemePath"
        Me.tbThemePath.Size = New System.Drawing.Size(269, 22)
        Me.tbThemePath.TabIndex = 36
        '
        'cbThemeCustomPath
        '
        Me.cbThemeCustomPath.AutoSize = True
        Me.cbThemeCustomPath.Location = New System.Drawing.Point(6, 45)
        Me.cbThemeCustomPath.Name = "cbThemeCustomPath"
        Me.cbThemeCustomPath.Size = New System.Drawing.Size(139, 17)
        Me.cbThemeCustomPath.TabIndex = 35
        Me.cbThemeCustomPath.Text = "Configuration folder:"
        Me.cbThemeCustomPath.UseVisualStyleBackColor = True
        '
        'btnThemeSave
        '
        Me.btnThemeSave.Location = New System.Drawing.Point(186, 15)
        Me.btnThemeSave.Name = "btnThemeSave"
        Me.btnThemeSave.Size = New System.Drawing.Size(71, 23)
        Me.btnThemeSave.TabIndex = 34
        Me.btnThemeSave.Text = "Save"
        Me.btnThemeSave.UseVisualStyleBackColor = True
        '
        'btnThemeDefault
        '
        Me.btnThemeDefault.Location = New System.Drawing.Point(263, 15)
        Me.btnThemeDefault.Name = "btnThemeDefault"
        Me.btnThemeDefault.Size = New System.Drawing.Size(53, 23)
        Me.btnThemeDefault.TabIndex = 33
        Me.btnThemeDefault.Text = "Default"
        Me.btnThemeDefault.UseVisualStyleBackColor = True
        '
        'txtThemeName
        '
        Me.txtThemeName.Location = New System.Drawing.Point(6, 17)
        Me.txtThemeName.Name = "txtThemeName"
        Me.txtThemeName.Size = New System.Drawing.Size(95, 22)
        Me.txtThemeName.TabIndex = 30
        Me.txtThemeName.Text = ""
        '
        'lbThemeName
        '
        Me.lbThemeName.AutoSize = True
        Me.lbThemeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbThemeName.Location = New System.Drawing.Point(107, 20)
        Me.lbThemeName.Name = "lbThemeName"
        Me.lbThemeName.Size = New System.Drawing.Size(68, 13)
        Me.lbThemeName.TabIndex = 31
        Me.lbThemeName.Text = "theme name"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Button2)
        Me.GroupBox14.Controls.Add(Me.cbTheme)
        Me.GroupBox14.Location = New System.Drawing.Point(11, 194)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(142, 88)
        Me.GroupBox14.TabIndex = 25
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Select theme"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(90, 45)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(46, 23)
        Me.Button2.TabIndex = 42
        Me.Button2.Text = ""
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cbTheme
        '
        Me.cbTheme.FormattingEnabled = True
        Me.cbTheme.Location = New System.Drawing.Point(6, 18)
        Me.cbTheme.Name = "cbTheme"
        Me.cbTheme.Size = New System.Drawing.Size(130, 21)
        Me.cbTheme.TabIndex = 42
        Me.cbTheme.Text = "Select theme"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.rdThemesReadOnly)
        Me.GroupBox15.Controls.Add(Me.rdThemesEditable)
        Me.GroupBox15.Location = New System.Drawing.Point(379, 119)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(166, 69)
        Me.GroupBox15.TabIndex = 24
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Themes"
        '
        'rdThemesReadOnly
        '
        Me.rdThemesReadOnly.AutoSize = True
        Me.rdThemesReadOnly.Location = New System.Drawing.Point(7, 42)
        Me.rdThemesReadOnly.Name = "rdThemesReadOnly"
        Me.rdThemesReadOnly.Size = New System.Drawing.Size(116, 17)
        Me.rdThemesReadOnly.TabIndex = 1
        Me.rdThemesReadOnly.TabStop = True
        Me.rdThemesReadOnly.Text = "Read-only themes"
        Me.rdThemesReadOnly.UseVisualStyleBackColor = True
        '
        'rdThemesEditable
        '
        Me.rdThemesEditable.AutoSize = True
        Me.rdThemesEditable.Location = New System.Drawing.Point(7, 19)
        Me.rdThemesEditable.Name = "rdThemesEditable"
        Me.rdThemesEditable.Size = New System.Drawing.Size(146, 17)
        Me.rdThemesEditable.TabIndex = 0
        Me.rdThemesEditable.TabStop = True
        Me.rdThemesEditable.Text = "Who wants READ-ONLY"
        Me.rdThemesEditable.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.rdCurrentThemeGlobal)
        Me.GroupBox8.Controls.Add(Me.rdCurrentThemeLocal)
        Me.GroupBox8.Location = New System.Drawing.Point(379, 31)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(166, 82)
        Me.GroupBox8.TabIndex = 23
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Current theme overriding"
        '
        'rdCurrentThemeGlobal
        '
        Me.rdCurrentThemeGlobal.AutoSize = True
        Me.rdCurrentThemeGlobal.Location = New System.Drawing.Point(7, 44)
        Me.rdCurrentThemeGlobal.Name = "rdCurrentThemeGlobal"
        Me.rdCurrentThemeGlobal.Size = New System.Drawing.Size(76, 17)
        Me.rdCurrentThemeGlobal.TabIndex = 1
        Me.rdCurrentThemeGlobal.TabStop = True
        Me.rdCurrentThemeGlobal.Text = "Ignore ++"
        Me.rdCurrentThemeGlobal.UseVisualStyleBackColor = True
        '
        'rdCurrentThemeLocal
        '
        Me.rdCurrentThemeLocal.AutoSize = True
        Me.rdCurrentThemeLocal.Location = New System.Drawing.Point(7, 20)
        Me.rdCurrentThemeLocal.Name = "rdCurrentThemeLocal"
        Me.rdCurrentThemeLocal.Size = New System.Drawing.Size(99, 17)
        Me.rdCurrentThemeLocal.TabIndex = 0
        Me.rdCurrentThemeLocal.TabStop = True
        Me.rdCurrentThemeLocal.Text = "Is Local default"
        Me.rdCurrentThemeLocal.UseVisualStyleBackColor = True
        '
        'lbDockingWindowLayout
        '
        Me.lbDockingWindowLayout.AutoSize = True
        Me.lbDockingWindowLayout.Location = New System.Drawing.Point(156, 8)
        Me.lbDockingWindowLayout.Name = "lbDockingWindowLayout"
        Me.lbDockingWindowLayout.Size = New System.Drawing.Size(285, 13)
        Me.lbDockingWindowLayout.TabIndex = 22
        Me.lbDockingWindowLayout.Text = "Docking window layout is saved continuously automatically."
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(452, 6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(93, 23)
        Me.Button3.TabIndex = 21
        Me.Button3.Text = ""
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton6)
        Me.GroupBox2.Controls.Add(Me.RadioButton7)
        Me.GroupBox2.Controls.Add(Me.RadioButton8)
        Me.GroupBox2.Location = New System.Drawing.Point(118, 31)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(255, 82)
        Me.GroupBox2.TabIndex = 20
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = ""
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(6, 57)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(134, 17)
        Me.RadioButton6.TabIndex = 11
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = ""
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(6, 38)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(208, 17)
        Me.RadioButton7.TabIndex = 10
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = ""
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(172, 17)
        Me.RadioButton8.TabIndex = 9
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = ""
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 31)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(101, 82)
        Me.GroupBox3.TabIndex = 19
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = ""
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(6, 16)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(42, 22)
        Me.TextBox1.TabIndex = 25
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(146, 16)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = ""
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lbSelectBackImageExplanation)
        Me.TabPage2.Controls.Add(Me.tbSelBackImageFileName)
        Me.TabPage2.Controls.Add(Me.GroupBox17)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(551, 545)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Terminal"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lbSelectBackImageExplanation
        '
        Me.lbSelectBackImageExplanation.AutoSize = True
        Me.lbSelectBackImageExplanation.Location = New System.Drawing.Point(8, 328)
        Me.lbSelectBackImageExplanation.Name = "lbSelectBackImageExplanation"
        Me.lbSelectBackImageExplanation.Size = New System.Drawing.Size(141, 13)
        Me.lbSelectBackImageExplanation.TabIndex = 60
        Me.lbSelectBackImageExplanation.Text = "Select background image:"
        '
        'tbSelBackImageFileName
        '
        Me.tbSelBackImageFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSelBackImageFileName.Location = New System.Drawing.Point(11, 344)
        Me.tbSelBackImageFileName.Multiline = True
        Me.tbSelBackImageFileName.Name = "tbSelBackImageFileName"
        Me.tbSelBackImageFileName.ReadOnly = True
        Me.tbSelBackImageFileName.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbSelBackImageFileName.Size = New System.Drawing.Size(534, 65)
        Me.tbSelBackImageFileName.TabIndex = 59
        Me.tbSelBackImageFileName.TabStop = False
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.ckPaginationLength)
        Me.GroupBox17.Controls.Add(Me.ckSearchBackwards)
        Me.GroupBox17.Controls.Add(Me.ckPagingLengthNo)
        Me.GroupBox17.Controls.Add(Me.btPagingLengthAskAlways)
        Me.GroupBox17.Controls.Add(Me.ckPagingLengthYes)
        Me.GroupBox17.Controls.Add(Me.ckSearchPageLength)
        Me.GroupBox17.Controls.Add(Me.ckShowDocumentOutlineOnLoad)
        Me.GroupBox17.Controls.Add(Me.ckShowToolbarButtons)
        Me.GroupBox17.Controls.Add(Me.tbShowSessionChooserOnLoad)
        Me.GroupBox17.Location = New System.Drawing.Point(11, 132)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(534, 187)
        Me.GroupBox17.TabIndex = 37
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Program behavior"
        '
        'ckPaginationLength
        '
        Me.ckPaginationLength.AutoSize = True
        Me.ckPaginationLength.Location = New System.Drawing.Point(205, 111)
        Me.ckPaginationLength.Name = "ckPaginationLength"
        Me.ckPaginationLength.Size = New System.Drawing.Size(165, 17)
        Me.ckPaginationLength.TabIndex = 60
        Me.ckPaginationLength.Text = "pixels distance before paginate"
        Me.ckPaginationLength.UseVisualStyleBackColor = True
        '
        'ckSearchBackwards
        '
        Me.ckSearchBackwards.AutoSize = True
        Me.ckSearchBackwards.Location = New System.Drawing.Point(6, 111)
        Me.ckSearchBackwards.Name = "ckSearchBackwards"
        Me.ckSearchBackwards.Size = New System.Drawing.Size(191, 17)
        Me.ckSearchBackwards.TabIndex = 59
        Me.ckSearchBackwards.Text = "Search with recommended pagination"
        Me.ckSearchBackwards.UseVisualStyleBackColor = True
        '
        'ckPagingLengthNo
        '
        Me.ckPagingLengthNo.AutoSize = True
        Me.ckPagingLengthNo.Location = New System.Drawing.Point(6, 88)
        Me.ckPagingLengthNo.Name = "ckPagingLengthNo"
        Me.ckPagingLengthNo.Size = New System.Drawing.Size(291, 17)
        Me.ckPagingLengthNo.TabIndex = 58
        Me.ckPagingLengthNo.Text = "Paginate search window scroll when not recommended"
        Me.ckPagingLengthNo.UseVisualStyleBackColor = True
        '
        'btPagingLengthAskAlways
        '
        Me.btPagingLengthAskAlways.Location = New System.Drawing.Point(440, 156)
        Me.btPagingLengthAskAlways.Name = "btPagingLengthAskAlways"
        Me.btPagingLengthAskAlways.Size = New System.Drawing.Size(88, 23)
        Me.btPagingLengthAskAlways.TabIndex = 57
        Me.btPagingLengthAskAlways.Text = "Always ask"
        Me.btPagingLengthAskAlways.UseVisualStyleBackColor = True
        '
        'ckPagingLengthYes
        '
        Me.ckPagingLengthYes.AutoSize = True
        Me.ckPagingLengthYes.Location = New System.Drawing.Point(6, 65)
        Me.ckPagingLengthYes.Name = "ckPagingLengthYes"
        Me.ckPagingLengthYes.Size = New System.Drawing.Size(379, 17)
        Me.ckPagingLengthYes.TabIndex = 37
        Me.ckPagingLengthYes.Text = "Search only part of screen with recommended pagination distance of pixels:"
        Me.ckPagingLengthYes.UseVisualStyleBackColor = True
        '
        'ckSearchPageLength
        '
        Me.ckSearchPageLength.AutoSize = True
        Me.ckSearchPageLength.Location = New System.Drawing.Point(6, 19)
        Me.ckSearchPageLength.Name = "ckSearchPageLength"
        Me.ckSearchPageLength.Size = New System.Drawing.Size(187, 17)
        Me.ckSearchPageLength.TabIndex = 1
        Me.ckSearchPageLength.Text = "2000"
        Me.ckSearchPageLength.UseVisualStyleBackColor = True
        '
        'ckShowDocumentOutlineOnLoad
        '
        Me.ckShowDocumentOutlineOnLoad.AutoSize = True
        Me.ckShowDocumentOutlineOnLoad.Location = New System.Drawing.Point(6, 42)
        Me.ckShowDocumentOutlineOnLoad.Name = "ckShowDocumentOutlineOnLoad"
        Me.ckShowDocumentOutlineOnLoad.Size = New System.Drawing.Size(364, 17)
        Me.ckShowDocumentOutlineOnLoad.TabIndex = 36
        Me.ckShowDocumentOutlineOnLoad.Text = "Show 'Document Outline (Ctags)' window when document is opened"
        Me.ckShowDocumentOutlineOnLoad.UseVisualStyleBackColor = True
        '
        'ckShowToolbarButtons
        '
        Me.ckShowToolbarButtons.AutoSize = True
        Me.ckShowToolbarButtons.Location = New System.Drawing.Point(6, 134)
        Me.ckShowToolbarButtons.Name = "ckShowToolbarButtons"
        Me.ckShowToolbarButtons.Size = New System.Drawing.Size(241, 17)
        Me.ckShowToolbarButtons.TabIndex = 34
        Me.ckShowToolbarButtons.Text = "Show main toolbar buttons above tab titles"
        Me.ckShowToolbarButtons.UseVisualStyleBackColor = True
        '
        'tbShowSessionChooserOnLoad
        '
        Me.tbShowSessionChooserOnLoad.Location = New System.Drawing.Point(6, 157)
        Me.tbShowSessionChooserOnLoad.Name = "tbShowSessionChooserOnLoad"
        Me.tbShowSessionChooserOnLoad.Size = New System.Drawing.Size(428, 22)
        Me.tbShowSessionChooserOnLoad.TabIndex = 35
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btConfigBrowse)
        Me.GroupBox4.Controls.Add(Me.tbConfigPath)
        Me.GroupBox4.Controls.Add(Me.cbConfigCustomPath)
        Me.GroupBox4.Controls.Add(Me.btConfigSave)
        Me.GroupBox4.Controls.Add(Me.cbConfigAutoSave)
        Me.GroupBox4.Controls.Add(Me.btConfigDefault)
        Me.GroupBox4.Controls.Add(Me.tbConfigName)
        Me.GroupBox4.Controls.Add(Me.lbConfigName)
        Me.GroupBox4.Location = New System.Drawing.Point(11, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(534, 120)
        Me.GroupBox4.TabIndex = 33
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = ""
        '
        'btConfigBrowse
        '
        Me.btConfigBrowse.Location = New System.Drawing.Point(6, 89)
        Me.btConfigBrowse.Name = "btConfigBrowse"
        Me.btConfigBrowse.Size = New System.Drawing.Size(30, 23)
        Me.btConfigBrowse.TabIndex = 56
        Me.btConfigBrowse.Text = "..."
        Me.btConfigBrowse.UseVisualStyleBackColor = True
        '
        'tbConfigPath
        '
        Me.tbConfigPath.Location = New System.Drawing.Point(42, 91)
        Me.tbConfigPath.Name = "tbConfigPath"
        Me.tbConfigPath.Size = New System.Drawing.Size(485, 22)
        Me.tbConfigPath.TabIndex = 43
        '
        'cbConfigCustomPath
        '
        Me.cbConfigCustomPath.AutoSize = True
        Me.cbConfigCustomPath.Location = New System.Drawing.Point(6, 68)
        Me.cbConfigCustomPath.Name = "cbConfigCustomPath"
        Me.cbConfigCustomPath.Size = New System.Drawing.Size(139, 17)
        Me.cbConfigCustomPath.TabIndex = 42
        Me.cbConfigCustomPath.Text = "Configuration folder:"
        Me.cbConfigCustomPath.UseVisualStyleBackColor = True
        '
        'btConfigSave
        '
        Me.btConfigSave.Location = New System.Drawing.Point(457, 13)
        Me.btConfigSave.Name = "btConfigSave"
        Me.btConfigSave.Size = New System.Drawing.Size(71, 23)
        Me.btConfigSave.TabIndex = 34
        Me.btConfigSave.Text = "Save"
        Me.btConfigSave.UseVisualStyleBackColor = True
        '
        'cbConfigAutoSave
        '
        Me.cbConfigAutoSave.AutoSize = True
        Me.cbConfigAutoSave.Location = New System.Drawing.Point(6, 19)
        Me.cbConfigAutoSave.Name = "cbConfigAutoSave"
        Me.cbConfigAutoSave.Size = New System.Drawing.Size(280, 17)
        Me.cbConfigAutoSave.TabIndex = 16
        Me.cbConfigAutoSave.Text = "Save terminal background layout automatically"
        Me.cbConfigAutoSave.UseVisualStyleBackColor = True
        '
        'btConfigDefault
        '
        Me.btConfigDefault.Location = New System.Drawing.Point(475, 40)
        Me.btConfigDefault.Name = "btConfigDefault"
        Me.btConfigDefault.Size = New System.Drawing.Size(53, 23)
        Me.btConfigDefault.TabIndex = 33
        Me.btConfigDefault.Text = "Default"
        Me.btConfigDefault.UseVisualStyleBackColor = True
        '
        'tbConfigName
        '
        Me.tbConfigName.Location = New System.Drawing.Point(6, 42)
        Me.tbConfigName.Name = "tbConfigName"
        Me.tbConfigName.Size = New System.Drawing.Size(159, 22)
        Me.tbConfigName.TabIndex = 30
        Me.tbConfigName.Text = ""
        '
        'lbConfigName
        '
        Me.lbConfigName.AutoSize = True
        Me.lbConfigName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbConfigName.Location = New System.Drawing.Point(171, 45)
        Me.lbConfigName.Name = "lbConfigName"
        Me.lbConfigName.Size = New System.Drawing.Size(68, 13)
        Me.lbConfigName.TabIndex = 31
        Me.lbConfigName.Text = "theme name"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.btSearchAll)
        Me.TabPage5.Controls.Add(Me.btReset)
        Me.TabPage5.Controls.Add(Me.GroupBox18)
        Me.TabPage5.Controls.Add(Me.CheckBox1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(551, 545)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Putty Setup"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'btSearchAll
        '
        Me.btSearchAll.Location = New System.Drawing.Point(107, 242)
        Me.btSearchAll.Name = "btSearchAll"
        Me.btSearchAll.Size = New System.Drawing.Size(90, 23)
        Me.btSearchAll.TabIndex = 36
        Me.btSearchAll.Text = "Search all"
        Me.btSearchAll.UseVisualStyleBackColor = True
        '
        'btReset
        '
        Me.btReset.Location = New System.Drawing.Point(11, 242)
        Me.btReset.Name = "btReset"
        Me.btReset.Size = New System.Drawing.Size(90, 23)
        Me.btReset.TabIndex = 35
        Me.btReset.Text = "Mark all"
        Me.btReset.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.tbPuttyInfo)
        Me.GroupBox18.Controls.Add(Me.cbPuttyInfo)
        Me.GroupBox18.Controls.Add(Me.btPuttyAskAlways)
        Me.GroupBox18.Controls.Add(Me.lbPuttyArguments)
        Me.GroupBox18.Controls.Add(Me.tbPuttyArguments)
        Me.GroupBox18.Controls.Add(Me.btPuttyBrowse)
        Me.GroupBox18.Controls.Add(Me.tbPuttyPath)
        Me.GroupBox18.Controls.Add(Me.cbPuttyCustomPath)
        Me.GroupBox18.Controls.Add(Me.btPuttySave)
        Me.GroupBox18.Controls.Add(Me.lbPuttyName)
        Me.GroupBox18.Controls.Add(Me.cbPuttyAutoSave)
        Me.GroupBox18.Controls.Add(Me.tbPuttyName)
        Me.GroupBox18.Controls.Add(Me.btPuttyDefault)
        Me.GroupBox18.Location = New System.Drawing.Point(11, 6)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(534, 230)
        Me.GroupBox18.TabIndex = 34
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = ""
        '
        'tbPuttyInfo
        '
        Me.tbPuttyInfo.Location = New System.Drawing.Point(275, 201)
        Me.tbPuttyInfo.Name = "tbPuttyInfo"
        Me.tbPuttyInfo.ReadOnly = True
        Me.tbPuttyInfo.Size = New System.Drawing.Size(123, 22)
        Me.tbPuttyInfo.TabIndex = 58
        '
        'cbPuttyInfo
        '
        Me.cbPuttyInfo.AutoSize = True
        Me.cbPuttyInfo.Location = New System.Drawing.Point(9, 203)
        Me.cbPuttyInfo.Name = "cbPuttyInfo"
        Me.cbPuttyInfo.Size = New System.Drawing.Size(260, 17)
        Me.cbPuttyInfo.TabIndex = 57
        Me.cbPuttyInfo.Text = ""
        Me.cbPuttyInfo.UseVisualStyleBackColor = True
        '
        'btPuttyAskAlways
        '
        Me.btPuttyAskAlways.Location = New System.Drawing.Point(438, 199)
        Me.btPuttyAskAlways.Name = "btPuttyAskAlways"
        Me.btPuttyAskAlways.Size = New System.Drawing.Size(90, 23)
        Me.btPuttyAskAlways.TabIndex = 37
        Me.btPuttyAskAlways.Text = "Always ask"
        Me.btPuttyAskAlways.UseVisualStyleBackColor = True
        '
        'lbPuttyArguments
        '
        Me.lbPuttyArguments.AutoSize = True
        Me.lbPuttyArguments.Location = New System.Drawing.Point(6, 124)
        Me.lbPuttyArguments.Name = "lbPuttyArguments"
        Me.lbPuttyArguments.Size = New System.Drawing.Size(63, 13)
        Me.lbPuttyArguments.TabIndex = 56
        Me.lbPuttyArguments.Text = ""
        '
        'tbPuttyArguments
        '
        Me.tbPuttyArguments.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPuttyArguments.Location = New System.Drawing.Point(9, 140)
        Me.tbPuttyArguments.Multiline = True
        Me.tbPuttyArguments.Name = "tbPuttyArguments"
        Me.tbPuttyArguments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbPuttyArguments.Size = New System.Drawing.Size(519, 53)
        Me.tbPuttyArguments.TabIndex = 37
        '
        'btPuttyBrowse
        '
        Me.btPuttyBrowse.Location = New System.Drawing.Point(6, 89)
        Me.btPuttyBrowse.Name = "btPuttyBrowse"
        Me.btPuttyBrowse.Size = New System.Drawing.Size(30, 23)
        Me.btPuttyBrowse.TabIndex = 55
        Me.btPuttyBrowse.Text = "..."
        Me.btPuttyBrowse.UseVisualStyleBackColor = True
        '
        'tbPuttyPath
        '
        Me.tbPuttyPath.Location = New System.Drawing.Point(42, 91)
        Me.tbPuttyPath.Name = "tbPuttyPath"
        Me.tbPuttyPath.Size = New System.Drawing.Size(486, 22)
        Me.tbPuttyPath.TabIndex = 46
        '
        'cbPuttyCustomPath
        '
        Me.cbPuttyCustomPath.AutoSize = True
        Me.cbPuttyCustomPath.Location = New System.Drawing.Point(6, 68)
        Me.cbPuttyCustomPath.Name = "cbPuttyCustomPath"
        Me.cbPuttyCustomPath.Size = New System.Drawing.Size(139, 17)
        Me.cbPuttyCustomPath.TabIndex = 45
        Me.cbPuttyCustomPath.Text = "Configuration folder:"
        Me.cbPuttyCustomPath.UseVisualStyleBackColor = True
        '
        'btPuttySave
        '
        Me.btPuttySave.Location = New System.Drawing.Point(457, 13)
        Me.btPuttySave.Name = "btPuttySave"
        Me.btPuttySave.Size = New System.Drawing.Size(71, 23)
        Me.btPuttySave.TabIndex = 34
        Me.btPuttySave.Text = "Save"
        Me.btPuttySave.UseVisualStyleBackColor = True
        '
        'lbPuttyName
        '
        Me.lbPuttyName.AutoSize = True
        Me.lbPuttyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPuttyName.Location = New System.Drawing.Point(145, 45)
        Me.lbPuttyName.Name = "lbPuttyName"
        Me.lbPuttyName.Size = New System.Drawing.Size(68, 13)
        Me.lbPuttyName.TabIndex = 14
        Me.lbPuttyName.Text = "theme name"
        '
        'cbPuttyAutoSave
        '
        Me.cbPuttyAutoSave.AutoSize = True
        Me.cbPuttyAutoSave.Location = New System.Drawing.Point(6, 19)
        Me.cbPuttyAutoSave.Name = "cbPuttyAutoSave"
        Me.cbPuttyAutoSave.Size = New System.Drawing.Size(280, 17)
        Me.cbPuttyAutoSave.TabIndex = 15
        Me.cbPuttyAutoSave.Text = "Save terminal background layout automatically"
        Me.cbPuttyAutoSave.UseVisualStyleBackColor = True
        '
        'tbPuttyName
        '
        Me.tbPuttyName.Location = New System.Drawing.Point(6, 42)
        Me.tbPuttyName.Name = "tbPuttyName"
        Me.tbPuttyName.ReadOnly = True
        Me.tbPuttyName.Size = New System.Drawing.Size(133, 22)
        Me.tbPuttyName.TabIndex = 13
        Me.tbPuttyName.Text = "default"
        '
        'btPuttyDefault
        '
        Me.btPuttyDefault.Location = New System.Drawing.Point(475, 40)
        Me.btPuttyDefault.Name = "btPuttyDefault"
        Me.btPuttyDefault.Size = New System.Drawing.Size(53, 23)
        Me.btPuttyDefault.TabIndex = 33
        Me.btPuttyDefault.Text = "Default"
        Me.btPuttyDefault.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(11, 280)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(232, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = ""
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.CheckBox2)
        Me.TabPage7.Controls.Add(Me.TextBox2)
        Me.TabPage7.Controls.Add(Me.GroupBox19)
        Me.TabPage7.Controls.Add(Me.GroupBox20)
        Me.TabPage7.Controls.Add(Me.Button5)
        Me.TabPage7.Controls.Add(Me.Button6)
        Me.TabPage7.Controls.Add(Me.GroupBox21)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(551, 545)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Windows"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(17, 395)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(241, 17)
        Me.CheckBox2.TabIndex = 58
        Me.CheckBox2.Text = "Show main toolbar buttons above tab titles"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(17, 418)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(522, 22)
        Me.TextBox2.TabIndex = 59
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.RadioButton9)
        Me.GroupBox19.Controls.Add(Me.RadioButton10)
        Me.GroupBox19.Controls.Add(Me.RadioButton11)
        Me.GroupBox19.Location = New System.Drawing.Point(11, 161)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(426, 28)
        Me.GroupBox19.TabIndex = 46
        Me.GroupBox19.TabStop = False
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(338, 8)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(85, 17)
        Me.RadioButton9.TabIndex = 47
        Me.RadioButton9.Text = ""
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Location = New System.Drawing.Point(6, 8)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(232, 17)
        Me.RadioButton10.TabIndex = 25
        Me.RadioButton10.Text = ""
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Location = New System.Drawing.Point(245, 8)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(87, 17)
        Me.RadioButton11.TabIndex = 26
        Me.RadioButton11.Text = ""
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.Button4)
        Me.GroupBox20.Controls.Add(Me.DataGridView3)
        Me.GroupBox20.Location = New System.Drawing.Point(11, 195)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(534, 194)
        Me.GroupBox20.TabIndex = 43
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = ""
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(461, 163)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(67, 23)
        Me.Button4.TabIndex = 54
        Me.Button4.Text = ""
        Me.Button4.UseVisualStyleBackColor = True
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToResizeRows = False
        Me.DataGridView3.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.DataGridView3.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView3.Location = New System.Drawing.Point(6, 19)
        Me.DataGridView3.MultiSelect = False
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.RowHeadersVisible = False
        Me.DataGridView3.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToFirstHeader
        Me.DataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.ColumnHeaderSelect
        Me.DataGridView3.Size = New System.Drawing.Size(522, 138)
        Me.DataGridView3.TabIndex = 37
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.FillWeight = 101.5228!
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(107, 132)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(90, 23)
        Me.Button5.TabIndex = 40
        Me.Button5.Text = ""
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(11, 132)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(90, 23)
        Me.Button6.TabIndex = 39
        Me.Button6.Text = ""
        Me.Button6.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.btWindowsBrowse)
        Me.GroupBox21.Controls.Add(Me.tbWindowsPath)
        Me.GroupBox21.Controls.Add(Me.cbWindowsCustomPath)
        Me.GroupBox21.Controls.Add(Me.btWindowsSave)
        Me.GroupBox21.Controls.Add(Me.lbWindowsName)
        Me.GroupBox21.Controls.Add(Me.cbWindowsAutoSave)
        Me.GroupBox21.Controls.Add(Me.tbWindowsName)
        Me.GroupBox21.Controls.Add(Me.btWindowsDefault)
        Me.GroupBox21.Location = New System.Drawing.Point(11, 6)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(534, 120)
        Me.GroupBox21.TabIndex = 38
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = ""
        '
        'btWindowsBrowse
        '
        Me.btWindowsBrowse.Location = New System.Drawing.Point(6, 89)
        Me.btWindowsBrowse.Name = "btWindowsBrowse"
        Me.btWindowsBrowse.Size = New System.Drawing.Size(30, 23)
        Me.btWindowsBrowse.TabIndex = 54
        Me.btWindowsBrowse.Text = "..."
        Me.btWindowsBrowse.UseVisualStyleBackColor = True
        '
        'tbWindowsPath
        '
        Me.tbWindowsPath.Location = New System.Drawing.Point(42, 91)
        Me.tbWindowsPath.Name = "tbWindowsPath"
        Me.tbWindowsPath.Size = New System.Drawing.Size(486, 22)
        Me.tbWindowsPath.TabIndex = 49
        '
        'cbWindowsCustomPath
        '
        Me.cbWindowsCustomPath.AutoSize = True
        Me.cbWindowsCustomPath.Location = New System.Drawing.Point(6, 68)
        Me.cbWindowsCustomPath.Name = "cbWindowsCustomPath"
        Me.cbWindowsCustomPath.Size = New System.Drawing.Size(139, 17)
        Me.cbWindowsCustomPath.TabIndex = 48
        Me.cbWindowsCustomPath.Text = "Configuration folder:"
        Me.cbWindowsCustomPath.UseVisualStyleBackColor = True
        '
        'btWindowsSave
        '
        Me.btWindowsSave.Location = New System.Drawing.Point(457, 13)
        Me.btWindowsSave.Name = "btWindowsSave"
        Me.btWindowsSave.Size = New System.Drawing.Size(71, 23)
        Me.btWindowsSave.TabIndex = 34
        Me.btWindowsSave.Text = "Save"
        Me.btWindowsSave.UseVisualStyleBackColor = True
        '
        'lbWindowsName
        '
        Me.lbWindowsName.AutoSize = True
        Me.lbWindowsName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbWindowsName.Location = New System.Drawing.Point(145, 45)
        Me.lbWindowsName.Name = "lbWindowsName"
        Me.lbWindowsName.Size = New System.Drawing.Size(68, 13)
        Me.lbWindowsName.TabIndex = 14
        Me.lbWindowsName.Text = "theme name"
        '
        'cbWindowsAutoSave
        '
        Me.cbWindowsAutoSave.AutoSize = True
        Me.cbWindowsAutoSave.Location = New System.Drawing.Point(6, 19)
        Me.cbWindowsAutoSave.Name = "cbWindowsAutoSave"
        Me.cbWindowsAutoSave.Size = New System.Drawing.Size(280, 17)
        Me.cbWindowsAutoSave.TabIndex = 15
        Me.cbWindowsAutoSave.Text = "Save terminal background layout automatically"
        Me.cbWindowsAutoSave.UseVisualStyleBackColor = True
        '
        'tbWindowsName
        '
        Me.tbWindowsName.Location = New System.Drawing.Point(6, 42)
        Me.tbWindowsName.Name = "tbWindowsName"
        Me.tbWindowsName.ReadOnly = True
        Me.tbWindowsName.Size = New System.Drawing.Size(133, 22)
        Me.tbWindowsName.TabIndex = 13
        Me.tbWindowsName.Text = ""
        '
        'btWindowsDefault
        '
        Me.btWindowsDefault.Location = New System.Drawing.Point(475, 40)
        Me.btWindowsDefault.Name = "btWindowsDefault"
        Me.btWindowsDefault.Size = New System.Drawing.Size(53, 23)
        Me.btWindowsDefault.TabIndex = 33
        Me.btWindowsDefault.Text = "Default"
        Me.btWindowsDefault.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.GroupBox32)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(551, 545)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Putty Portable Behavior"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.btPortableBrowse)
        Me.GroupBox32.Controls.Add(Me.tbPortablePath)
        Me.GroupBox32.Controls.Add(Me.cbPortableCustomPath)
        Me.GroupBox32.Controls.Add(Me.btPortableSave)
        Me.GroupBox32.Controls.Add(Me.lbPortableName)
        Me.GroupBox32.Controls.Add(Me.tbPortableName)
        Me.GroupBox32.Controls.Add(Me.btPortableDefault)
        Me.GroupBox32.Location = New System.Drawing.Point(11, 6)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(534, 120)
        Me.GroupBox32.TabIndex = 35
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = ""
        '
        'btPortableBrowse
        '
        Me.btPortableBrowse.Location = New System.Drawing.Point(6, 89)
        Me.btPortableBrowse.Name = "btPortableBrowse"
        Me.btPortableBrowse.Size = New System.Drawing.Size(30, 23)
        Me.btPortableBrowse.TabIndex = 53
        Me.btPortableBrowse.Text = "..."
        Me.btPortableBrowse.UseVisualStyleBackColor = True
        '
        'tbPortablePath
        '
        Me.tbPortablePath.Location = New System.Drawing.Point(42, 91)
        Me.tbPortablePath.Name = "tbPortablePath"
        Me.tbPortablePath.Size = New System.Drawing.Size(486, 22)
        Me.tbPortablePath.TabIndex = 52
        '
        'cbPortableCustomPath
        '
        Me.cbPortableCustomPath.AutoSize = True
        Me.cbPortableCustomPath.Location = New System.Drawing.Point(6, 68)
        Me.cbPortableCustomPath.Name = "cbPortableCustomPath"
        Me.cbPortableCustomPath.Size = New System.Drawing.Size(139, 17)
        Me.cbPortableCustomPath.TabIndex = 51
        Me.cbPortableCustomPath.Text = "Configuration folder:"
        Me.cbPortableCustomPath.UseVisualStyleBackColor = True
        '
        'btPortableSave
        '
        Me.btPortableSave.Location = New System.Drawing.Point(457, 13)
        Me.btPortableSave.Name = "btPortableSave"
        Me.btPortableSave.Size = New System.Drawing.Size(71, 23)
        Me.btPortableSave.TabIndex = 34
        Me.btPortableSave.Text = "Save"
        Me.btPortableSave.UseVisualStyleBackColor = True
        '
        'lbPortableName
        '
        Me.lbPortableName.AutoSize = True
        Me.lbPortableName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPortableName.Location = New System.Drawing.Point(145, 18)
        Me.lbPortableName.Name = "lbPortableName"
        Me.lbPortableName.Size = New System.Drawing.Size(68, 13)
        Me.lbPortableName.TabIndex = 14
        Me.lbPortableName.Text = "theme name"
        '
        'tbPortableName
        '
        Me.tbPortableName.Location = New System.Drawing.Point(6, 15)
        Me.tbPortableName.Name = "tbPortableName"
        Me.tbPortableName.ReadOnly = True
        Me.tbPortableName.Size = New System.Drawing.Size(133, 22)
        Me.tbPortableName.TabIndex = 13
        Me.tbPortableName.Text = ""
        '
        'btPortableDefault
        '
        Me.btPortableDefault.Location = New System.Drawing.Point(475, 40)
        Me.btPortableDefault.Name = "btPortableDefault"
        Me.btPortableDefault.Size = New System.Drawing.Size(53, 23)
        Me.btPortableDefault.TabIndex = 33
        Me.btPortableDefault.Text = "Default"
        Me.btPortableDefault.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btFont)
        Me.TabPage4.Controls.Add(Me.GroupBox10)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(551, 545)
        Me.TabPage4.TabIndex = 9
        Me.TabPage4.Text = "Terminal Fonts"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'btFont
        '
        Me.btFont.Location = New System.Drawing.Point(11, 132)
        Me.btFont.Name = "btFont"
        Me.btFont.Size = New System.Drawing.Size(90, 23)
        Me.btFont.TabIndex = 42
        Me.btFont.Text = "Select font"
        Me.btFont.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.btFontBrowse)
        Me.GroupBox10.Controls.Add(Me.tbFontPath)
        Me.GroupBox10.Controls.Add(Me.cbFontCustomPath)
        Me.GroupBox10.Controls.Add(Me.btFontSave)
        Me.GroupBox10.Controls.Add(Me.lbFontName)
        Me.GroupBox10.Controls.Add(Me.tbFontName)
        Me.GroupBox10.Controls.Add(Me.btFontDefault)
        Me.GroupBox10.Location = New System.Drawing.Point(11, 6)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(534, 120)
        Me.GroupBox10.TabIndex = 41
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = ""
        '
        'btFontBrowse
        '
        Me.btFontBrowse.Location = New System.Drawing.Point(6, 89)
        Me.btFontBrowse.Name = "btFontBrowse"
        Me.btFontBrowse.Size = New System.Drawing.Size(30, 23)
        Me.btFontBrowse.TabIndex = 54
        Me.btFontBrowse.Text = "..."
        Me.btFontBrowse.UseVisualStyleBackColor = True
        '
        'tbFontPath
        '
        Me.tbFontPath.Location = New System.Drawing.Point(42, 91)
        Me.tbFontPath.Name = "tbFontPath"
        Me.tbFontPath.Size = New System.Drawing.Size(486, 22)
        Me.tbFontPath.TabIndex = 49
        '
        'cbFontCustomPath
        '
        Me.cbFontCustomPath.AutoSize = True
        Me.cbFontCustomPath.Location = New System.Drawing.Point(6, 68)
        Me.cbFontCustomPath.Name = "cbFontCustomPath"
        Me.cbFontCustomPath.Size = New System.Drawing.Size(139, 17)
        Me.cbFontCustomPath.TabIndex = 48
        Me.cbFontCustomPath.Text = "Configuration folder:"
        Me.cbFontCustomPath.UseVisualStyleBackColor = True
        '
        'btFontSave
        '
        Me.btFontSave.Location = New System.Drawing.Point(457, 13)
        Me.btFontSave.Name = "btFontSave"
        Me.btFontSave.Size = New System.Drawing.Size(71, 23)
        Me.btFontSave.TabIndex = 34
        Me.btFontSave.Text = "Save"
        Me.btFontSave.UseVisualStyleBackColor = True
        '
        'lbFontName
        '
        Me.lbFontName.AutoSize = True
        Me.lbFontName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFontName.Location = New System.Drawing.Point(145, 18)
        Me.lbFontName.Name = "lbFontName"
        Me.lbFontName.Size = New System.Drawing.Size(68, 13)
        Me.lbFontName.TabIndex = 14
        Me.lbFontName.Text = "theme name"
        '
        'tbFontName
        '
        Me.tbFontName.Location = New System.Drawing.Point(6, 15)
        Me.tbFontName.Name = "tbFontName"
        Me.tbFontName.ReadOnly = True
        Me.tbFontName.Size = New System.Drawing.Size(133, 22)
        Me.tbFontName.TabIndex = 13
        Me.tbFontName.Text = ""
        '
        'btFontDefault
        '
        Me.btFontDefault.Location = New System.Drawing.Point(475, 40)
        Me.btFontDefault.Name = "btFontDefault"
        Me.btFontDefault.Size = New System.Drawing.Size(53, 23)
        Me.btFontDefault.TabIndex = 33
        Me.btFontDefault.Text = "Default"
        Me.btFontDefault.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.CheckBox3)
        Me.TabPage6.Controls.Add(Me.GroupBoxExtensions)
        Me.TabPage6.Controls.Add(Me.GroupBox28)
        Me.TabPage6.Controls.Add(Me.CheckBox4)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(551, 545)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Extensions & Applications"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(6, 29)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(186, 17)
        Me.CheckBox3.TabIndex = 44
        Me.CheckBox3.Text = ""
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'GroupBoxExtensions
        '
        Me.GroupBoxExtensions.Controls.Add(Me.DataGridView1)
        Me.GroupBoxExtensions.Controls.Add(Me.DataGridView2)
        Me.GroupBoxExtensions.Location = New System.Drawing.Point(6, 216)
        Me.GroupBoxExtensions.Name = "GroupBoxExtensions"
        Me.GroupBoxExtensions.Size = New System.Drawing.Size(542, 326)
        Me.GroupBoxExtensions.TabIndex = 43
        Me.GroupBoxExtensions.TabStop = False
        Me.GroupBoxExtensions.Text = ""
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumnData, Me.DataGridViewPasswordTextBoxColumnData})
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(3, 211)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToFirstHeader
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.ColumnHeaderSelect
        Me.DataGridView1.Size = New System.Drawing.Size(533, 106)
        Me.DataGridView1.TabIndex = 54
        '
        'DataGridViewTextBoxColumnData
        '
        Me.DataGridViewTextBoxColumnData.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumnData.FillWeight = 101.5228!
        Me.DataGridViewTextBoxColumnData.HeaderText = "Name"
        Me.DataGridViewTextBoxColumnData.Name = "DataGridViewTextBoxColumnData"
        Me.DataGridViewTextBoxColumnData.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumnData.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewPasswordTextBoxColumnData
        '
        Me.DataGridViewPasswordTextBoxColumnData.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewPasswordTextBoxColumnData.FillWeight = 98.47716!
        Me.DataGridViewPasswordTextBoxColumnData.HeaderText = "Data"
        Me.DataGridViewPasswordTextBoxColumnData.Name = "DataGridViewPasswordTextBoxColumnData"
        Me.DataGridViewPasswordTextBoxColumnData.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.DataGridViewPasswordTextBoxColumnData.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewPasswordTextBoxColumnData.UseSystemPasswordChar = False
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumnData2, Me.DataGridViewTextBoxColumnData4})
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView2.Location = New System.Drawing.Point(3, 19)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToFirstHeader
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.ColumnHeaderSelect
        Me.DataGridView2.Size = New System.Drawing.Size(533, 186)
        Me.DataGridView2.TabIndex = 36
        '
        'DataGridViewTextBoxColumnData2
        '
        Me.DataGridViewTextBoxColumnData2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumnData2.FillWeight = 101.5228!
        Me.DataGridViewTextBoxColumnData2.HeaderText = "Name"
        Me.DataGridViewTextBoxColumnData2.Name = "DataGridViewTextBoxColumnData2"
        Me.DataGridViewTextBoxColumnData2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumnData2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumnData4
        '
        Me.DataGridViewTextBoxColumnData4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumnData4.FillWeight = 98.47716!
        Me.DataGridViewTextBoxColumnData4.HeaderText = "Command"
        Me.DataGridViewTextBoxColumnData4.Name = "DataGridViewTextBoxColumnData4"
        Me.DataGridViewTextBoxColumnData4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumnData4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.Button7)
        Me.GroupBox28.Controls.Add(Me.Button8)
        Me.GroupBox28.Controls.Add(Me.TextBox3)
        Me.GroupBox28.Controls.Add(Me.Label3)
        Me.GroupBox28.Controls.Add(Me.TextBox4)
        Me.GroupBox28.Controls.Add(Me.RadioButton12)
        Me.GroupBox28.Controls.Add(Me.Button9)
        Me.GroupBox28.Controls.Add(Me.RadioButton13)
        Me.GroupBox28.Controls.Add(Me.TextBox5)
        Me.GroupBox28.Location = New System.Drawing.Point(6, 52)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(542, 158)
        Me.GroupBox28.TabIndex = 35
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = ""
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(460, 88)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(76, 23)
        Me.Button7.TabIndex = 46
        Me.Button7.Text = ""
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(460, 126)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(76, 23)
        Me.Button8.TabIndex = 45
        Me.Button8.Text = ""
        Me.Button8.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(90, 128)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(364, 22)
        Me.TextBox3.TabIndex = 44
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 131)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = ""
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(6, 90)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(448, 22)
        Me.TextBox4.TabIndex = 37
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Location = New System.Drawing.Point(6, 68)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(129, 17)
        Me.RadioButton12.TabIndex = 36
        Me.RadioButton12.Text = ""
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(460, 40)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(76, 23)
        Me.Button9.TabIndex = 35
        Me.Button9.Text = ""
        Me.Button9.UseVisualStyleBackColor = True
        '
        'RadioButton13
        '
        Me.RadioButton13.AutoSize = True
        Me.RadioButton13.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(247, 17)
        Me.RadioButton13.TabIndex = 34
        Me.RadioButton13.Text = ""
        Me.RadioButton13.UseVisualStyleBackColor = True
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(6, 42)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(448, 22)
        Me.TextBox5.TabIndex = 13
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(6, 6)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(361, 17)
        Me.CheckBox4.TabIndex = 16
        Me.CheckBox4.Text = ""
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.GroupBox22)
        Me.TabPage9.Controls.Add(Me.GroupBox23)
        Me.TabPage9.Controls.Add(Me.GroupBox24)
        Me.TabPage9.Controls.Add(Me.GroupBox25)
        Me.TabPage9.Controls.Add(Me.GroupBox26)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(551, 545)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = ""
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.CheckBox5)
        Me.GroupBox22.Controls.Add(Me.CheckBox6)
        Me.GroupBox22.Location = New System.Drawing.Point(6, 283)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(539, 71)
        Me.GroupBox22.TabIndex = 22
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = ""
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(390, 17)
        Me.CheckBox5.TabIndex = 61
        Me.CheckBox5.Text = ""
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(414, 17)
        Me.CheckBox6.TabIndex = 19
        Me.CheckBox6.Text = ""
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.CheckBox7)
        Me.GroupBox23.Controls.Add(Me.CheckBox8)
        Me.GroupBox23.Controls.Add(Me.CheckBox9)
        Me.GroupBox23.Location = New System.Drawing.Point(6, 187)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(539, 90)
        Me.GroupBox23.TabIndex = 21
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = ""
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(6, 65)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(262, 17)
        Me.CheckBox7.TabIndex = 20
        Me.CheckBox7.Text = ""
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(319, 17)
        Me.CheckBox8.TabIndex = 19
        Me.CheckBox8.Text = ""
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(323, 17)
        Me.CheckBox9.TabIndex = 18
        Me.CheckBox9.Text = ""
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.CheckBox10)
        Me.GroupBox24.Location = New System.Drawing.Point(6, 135)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(539, 46)
        Me.GroupBox24.TabIndex = 20
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = ""
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(181, 17)
        Me.CheckBox10.TabIndex = 18
        Me.CheckBox10.Text = ""
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.CheckBox11)
        Me.GroupBox25.Location = New System.Drawing.Point(6, 82)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(539, 47)
        Me.GroupBox25.TabIndex = 20
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = ""
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(233, 17)
        Me.CheckBox11.TabIndex = 18
        Me.CheckBox11.Text = ""
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.CheckBox12)
        Me.GroupBox26.Controls.Add(Me.CheckBox13)
        Me.GroupBox26.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(539, 70)
        Me.GroupBox26.TabIndex = 19
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = ""
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(304, 17)
        Me.CheckBox12.TabIndex = 18
        Me.CheckBox12.Text = ""
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(262, 17)
        Me.CheckBox13.TabIndex = 19
        Me.CheckBox13.Text = ""
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.cbNumberPrefix)
        Me.TabPage3.Controls.Add(Me.Button10)
        Me.TabPage3.Controls.Add(Me.tbPasteHotkeys)
        Me.TabPage3.Controls.Add(Me.CheckBox14)
        Me.TabPage3.Controls.Add(Me.cbAutoDetect)
        Me.TabPage3.Controls.Add(Me.cbMultilinePaste)
        Me.TabPage3.Controls.Add(Me.cbMarkPaste)
        Me.TabPage3.Controls.Add(Me.cbStampDurationFormat)
        Me.TabPage3.Controls.Add(Me.CheckBox15)
        Me.TabPage3.Controls.Add(Me.cbShowHiddenFiles)
        Me.TabPage3.Controls.Add(Me.cbAutostart)
        Me.TabPage3.Controls.Add(Me.cbSortFolder)
        Me.TabPage3.Controls.Add(Me.cbColorized)
        Me.TabPage3.Controls.Add(Me.CheckBox16)
        Me.TabPage3.Controls.Add(Me.CheckBox17)
        Me.TabPage3.Controls.Add(Me.CheckBox18)
        Me.TabPage3.Controls.Add(Me.CheckBox19)
        Me.TabPage3.Controls.Add(Me.CheckBox20)
        Me.TabPage3.Controls.Add(Me.CheckBox21)
        Me.TabPage3.Controls.Add(Me.CheckBox22)
        Me.TabPage3.Controls.Add(Me.ComboBox1)
        Me.TabPage3.Controls.Add(Me.CheckBox23)
        Me.TabPage3.Controls.Add(Me.CheckBox24)
        Me.TabPage3.Controls.Add(Me.CheckBox25)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(551, 545)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "SSH options"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'cbNumberPrefix
        '
        Me.cbNumberPrefix.FormattingEnabled = True
        Me.cbNumberPrefix.Location = New System.Drawing.Point(355, 192)
        Me.cbNumberPrefix.Name = "cbNumberPrefix"
        Me.cbNumberPrefix.Size = New System.Drawing.Size(115, 21)
        Me.cbNumberPrefix.TabIndex = 59
        Me.cbNumberPrefix.Text = "Date format"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(466, 420)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(78, 23)
        Me.Button10.TabIndex = 58
        Me.Button10.Text = "Always ask"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'tbPasteHotkeys
        '
        Me.tbPasteHotkeys.Location = New System.Drawing.Point(303, 421)
        Me.tbPasteHotkeys.Name = "tbPasteHotkeys"
        Me.tbPasteHotkeys.Size = New System.Drawing.Size(156, 22)
        Me.tbPasteHotkeys.TabIndex = 48
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Location = New System.Drawing.Point(6, 425)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(293, 17)
        Me.CheckBox14.TabIndex = 47
        Me.CheckBox14.Text = ""
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'cbAutoDetect
        '
        Me.cbAutoDetect.FormattingEnabled = True
        Me.cbAutoDetect.Location = New System.Drawing.Point(367, 354)
        Me.cbAutoDetect.Name = "cbAutoDetect"
        Me.cbAutoDetect.Size = New System.Drawing.Size(126, 21)
        Me.cbAutoDetect.TabIndex = 46
        Me.cbAutoDetect.Text = "Default behavior"
        '
        'cbMultilinePaste
        '
        Me.cbMultilinePaste.AutoSize = True
        Me.cbMultilinePaste.Location = New System.Drawing.Point(6, 402)
        Me.cbMultilinePaste.Name = "cbMultilinePaste"
        Me.cbMultilinePaste.Size = New System.Drawing.Size(263, 17)
        Me.cbMultilinePaste.TabIndex = 45
        Me.cbMultilinePaste.Text = "multi-line paste (backslash \ at end of line)"
        Me.cbMultilinePaste.UseVisualStyleBackColor = True
        '
        'cbMarkPaste
        '
        Me.cbMarkPaste.AutoSize = True
        Me.cbMarkPaste.Location = New System.Drawing.Point(6, 379)
        Me.cbMarkPaste.Name = "cbMarkPaste"
        Me.cbMarkPaste.Size = New System.Drawing.Size(329, 17)
        Me.cbMarkPaste.TabIndex = 44
        Me.cbMarkPaste.Text = "paste start and end mark (must be disabled if not used with expect)"
        Me.cbMarkPaste.UseVisualStyleBackColor = True
        '
        'cbStampDurationFormat
        '
        Me.cbStampDurationFormat.AutoSize = True
        Me.cbStampDurationFormat.Location = New System.Drawing.Point(6, 356)
        Me.cbStampDurationFormat.Name = "cbStampDurationFormat"
        Me.cbStampDurationFormat.Size = New System.Drawing.Size(360, 17)
        Me.cbStampDurationFormat.TabIndex = 43
        Me.cbStampDurationFormat.Text = ""
        Me.cbStampDurationFormat.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Location = New System.Drawing.Point(6, 333)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(310, 17)
        Me.CheckBox15.TabIndex = 42
        Me.CheckBox15.Text = ""
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'cbShowHiddenFiles
        '
        Me.cbShowHiddenFiles.AutoSize = True
        Me.cbShowHiddenFiles.Location = New System.Drawing.Point(6, 310)
        Me.cbShowHiddenFiles.Name = "cbShowHiddenFiles"
        Me.cbShowHiddenFiles.Size = New System.Drawing.Size(360, 17)
        Me.cbShowHiddenFiles.TabIndex = 41
        Me.cbShowHiddenFiles.Text = "keep alive (send character -> ASCII 129 every 60 seconds to keep server active)"
        Me.cbShowHiddenFiles.UseVisualStyleBackColor = True
        '
        'cbAutostart
        '
        Me.cbAutostart.AutoSize = True
        Me.cbAutostart.Location = New System.Drawing.Point(6, 287)
        Me.cbAutostart.Name = "cbAutostart"
        Me.cbAutostart.Size = New System.Drawing.Size(153, 17)
        Me.cbAutostart.TabIndex = 40
        Me.cbAutostart.Text = "Enable detailed file listing"
        Me.cbAutostart.UseVisualStyleBackColor = True
        '
        'cbSortFolder
        '
        Me.cbSortFolder.FormattingEnabled = True
        Me.cbSortFolder.Location = New System.Drawing.Point(277, 124)
        Me.cbSortFolder.Name = "cbSortFolder"
        Me.cbSortFolder.Size = New System.Drawing.Size(122, 21)
        Me.cbSortFolder.TabIndex = 39
        Me.cbSortFolder.Text = "Default behavior"
        '
        'cbColorized
        '
        Me.cbColorized.AutoSize = True
        Me.cbColorized.Location = New System.Drawing.Point(6, 264)
        Me.cbColorized.Name = "cbColorized"
        Me.cbColorized.Size = New System.Drawing.Size(185, 17)
        Me.cbColorized.TabIndex = 37
        Me.cbColorized.Text = "colorized ls output (LS_Colors.bat)"
        Me.cbColorized.UseVisualStyleBackColor = True
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Location = New System.Drawing.Point(6, 241)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(486, 17)
        Me.CheckBox16.TabIndex = 36
        Me.CheckBox16.Text = ""
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Location = New System.Drawing.Point(6, 218)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(499, 17)
        Me.CheckBox17.TabIndex = 35
        Me.CheckBox17.Text = ""
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'CheckBox18
        '
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.Location = New System.Drawing.Point(6, 195)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(347, 17)
        Me.CheckBox18.TabIndex = 34
        Me.CheckBox18.Text = ""
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'CheckBox19
        '
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.Location = New System.Drawing.Point(6, 172)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(328, 17)
        Me.CheckBox19.TabIndex = 28
        Me.CheckBox19.Text = ""
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'CheckBox20
        '
        Me.CheckBox20.AutoSize = True
        Me.CheckBox20.Location = New System.Drawing.Point(6, 149)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(272, 17)
        Me.CheckBox20.TabIndex = 27
        Me.CheckBox20.Text = ""
        Me.CheckBox20.UseVisualStyleBackColor = True
        '
        'CheckBox21
        '
        Me.CheckBox21.AutoSize = True
        Me.CheckBox21.Location = New System.Drawing.Point(6, 126)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(271, 17)
        Me.CheckBox21.TabIndex = 24
        Me.CheckBox21.Text = ""
        Me.CheckBox21.UseVisualStyleBackColor = True
        '
        'CheckBox22
        '
        Me.CheckBox22.AutoSize = True
        Me.CheckBox22.Location = New System.Drawing.Point(6, 103)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.Size = New System.Drawing.Size(227, 17)
        Me.CheckBox22.TabIndex = 23
        Me.CheckBox22.Text = ""
        Me.CheckBox22.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(26, 75)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(191, 21)
        Me.ComboBox1.TabIndex = 22
        Me.ComboBox1.Text = ""
        '
        'CheckBox23
        '
        Me.CheckBox23.AutoSize = True
        Me.CheckBox23.Location = New System.Drawing.Point(6, 52)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Size = New System.Drawing.Size(528, 17)
        Me.CheckBox23.TabIndex = 20
        Me.CheckBox23.Text = ""
        Me.CheckBox23.UseVisualStyleBackColor = True
        '
        'CheckBox24
        '
        Me.CheckBox24.AutoSize = True
        Me.CheckBox24.Location = New System.Drawing.Point(6, 29)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Size = New System.Drawing.Size(392, 17)
        Me.CheckBox24.TabIndex = 16
        Me.CheckBox24.Text = ""
        Me.CheckBox24.UseVisualStyleBackColor = True
        '
        'CheckBox25
        '
        Me.CheckBox25.AutoSize = True
        Me.CheckBox25.Location = New System.Drawing.Point(6, 6)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.Size = New System.Drawing.Size(266, 17)
        Me.CheckBox25.TabIndex = 15
        Me.CheckBox25.Text = ""
        Me.CheckBox25.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(411, 589)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "Save"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(492, 589)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'OpenFileDialogDataFilePath
        '
        Me.OpenFileDialogDataFilePath.FileName = "exts.pref"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.FillWeight = 101.5228!
        Me.DataGridViewTextBoxColumn2.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewPasswordTextBoxColumn
        '
        Me.DataGridViewPasswordTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewPasswordTextBoxColumn.FillWeight = 98.47716!
        Me.DataGridViewPasswordTextBoxColumn.HeaderText = "Command"
        Me.DataGridViewPasswordTextBoxColumn.Name = "DataGridViewPasswordTextBoxColumn"
        Me.DataGridViewPasswordTextBoxColumn.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.DataGridViewPasswordTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewPasswordTextBoxColumn.UseSystemPasswordChar = False
        '
        'btnReloadPowerShells
        '
        Me.btnReloadPowerShells.Location = New System.Drawing.Point(12, 589)
        Me.btnReloadPowerShells.Name = "btnReloadPowerShells"
        Me.btnReloadPowerShells.Size = New System.Drawing.Size(75, 23)
        Me.btnReloadPowerShells.TabIndex = 3
        Me.btnReloadPowerShells.Text = "&Reload"
        Me.btnReloadPowerShells.UseVisualStyleBackColor = True
        '
        'PreferencesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(580, 617)
        Me.Controls.Add(Me.btnReloadPowerShells)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Global.WinSSHTerm.My.Resources.Resources.winsshtermIcon
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PreferencesForm"
        Me.Text = "Preferences (built-in form)"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBoxExtensions.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class

Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.clbTextures = New System.Windows.Forms.CheckedListBox()
        Me.tabPane = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.clbSounds = New System.Windows.Forms.CheckedListBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.clbInterface = New System.Windows.Forms.CheckedListBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.clbMusic = New System.Windows.Forms.CheckedListBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.clbOther = New System.Windows.Forms.CheckedListBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rbTcol2 = New System.Windows.Forms.RadioButton()
        Me.rbTcolDef = New System.Windows.Forms.RadioButton()
        Me.rbTcol0 = New System.Windows.Forms.RadioButton()
        Me.rbTcol1 = New System.Windows.Forms.RadioButton()
        Me.cbScrambleColors = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnDeletePreset = New System.Windows.Forms.Button()
        Me.btnGamePrefsColors = New System.Windows.Forms.Button()
        Me.btnSavePreset = New System.Windows.Forms.Button()
        Me.btnLoadPreset = New System.Windows.Forms.Button()
        Me.lbColorPresets = New System.Windows.Forms.ListBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnTeam1Color = New System.Windows.Forms.Button()
        Me.btnTeam15Color = New System.Windows.Forms.Button()
        Me.btnTeam0Color = New System.Windows.Forms.Button()
        Me.btnTeam2Color = New System.Windows.Forms.Button()
        Me.btnTeam13Color = New System.Windows.Forms.Button()
        Me.btnTeam14Color = New System.Windows.Forms.Button()
        Me.btnTeam3Color = New System.Windows.Forms.Button()
        Me.btnTeam12Color = New System.Windows.Forms.Button()
        Me.btnTeam4Color = New System.Windows.Forms.Button()
        Me.btnTeam11Color = New System.Windows.Forms.Button()
        Me.btnTeam5Color = New System.Windows.Forms.Button()
        Me.btnTeam10Color = New System.Windows.Forms.Button()
        Me.btnTeam6Color = New System.Windows.Forms.Button()
        Me.btnTeam9Color = New System.Windows.Forms.Button()
        Me.btnTeam7Color = New System.Windows.Forms.Button()
        Me.btnTeam8Color = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnTeamAColor = New System.Windows.Forms.Button()
        Me.btnTeamBColor = New System.Windows.Forms.Button()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.chkNag = New System.Windows.Forms.CheckBox()
        Me.chkJunction = New System.Windows.Forms.CheckBox()
        Me.btnEmergencyRemove = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnRestBack = New System.Windows.Forms.Button()
        Me.btnDelBack = New System.Windows.Forms.Button()
        Me.btnDirLocalPrefsChange = New System.Windows.Forms.Button()
        Me.tbDirLocalPrefs = New System.Windows.Forms.TextBox()
        Me.btnDirLocalPrefs = New System.Windows.Forms.Button()
        Me.btnDirExternalChange = New System.Windows.Forms.Button()
        Me.btnDirLocalChange = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.tbDirExternal = New System.Windows.Forms.TextBox()
        Me.btnDirExternal = New System.Windows.Forms.Button()
        Me.btnDirLocal = New System.Windows.Forms.Button()
        Me.tbDirLocal = New System.Windows.Forms.TextBox()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lbLog = New System.Windows.Forms.ListBox()
        Me.fbdDirectory = New System.Windows.Forms.FolderBrowserDialog()
        Me.ofdOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.ttTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.cdColors = New System.Windows.Forms.ColorDialog()
        Me.btnImage = New System.Windows.Forms.Button()
        Me.tabIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.chkTextTabs = New System.Windows.Forms.CheckBox()
        Me.tabPane.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'clbTextures
        '
        Me.clbTextures.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbTextures.FormattingEnabled = True
        Me.clbTextures.Location = New System.Drawing.Point(6, 6)
        Me.clbTextures.Name = "clbTextures"
        Me.clbTextures.ScrollAlwaysVisible = True
        Me.clbTextures.Size = New System.Drawing.Size(393, 199)
        Me.clbTextures.Sorted = True
        Me.clbTextures.TabIndex = 0
        '
        'tabPane
        '
        Me.tabPane.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabPane.Controls.Add(Me.TabPage1)
        Me.tabPane.Controls.Add(Me.TabPage2)
        Me.tabPane.Controls.Add(Me.TabPage3)
        Me.tabPane.Controls.Add(Me.TabPage7)
        Me.tabPane.Controls.Add(Me.TabPage4)
        Me.tabPane.Controls.Add(Me.TabPage5)
        Me.tabPane.Controls.Add(Me.TabPage6)
        Me.tabPane.ImageList = Me.tabIcons
        Me.tabPane.ItemSize = New System.Drawing.Size(22, 20)
        Me.tabPane.Location = New System.Drawing.Point(12, 12)
        Me.tabPane.Name = "tabPane"
        Me.tabPane.SelectedIndex = 0
        Me.tabPane.Size = New System.Drawing.Size(413, 239)
        Me.tabPane.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.clbTextures)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(405, 211)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Textures"
        Me.ttTip.SetToolTip(Me.TabPage1, "Textures")
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.clbSounds)
        Me.TabPage2.ImageIndex = 1
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(405, 211)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Sounds"
        Me.ttTip.SetToolTip(Me.TabPage2, "Sounds")
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'clbSounds
        '
        Me.clbSounds.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbSounds.FormattingEnabled = True
        Me.clbSounds.Location = New System.Drawing.Point(6, 6)
        Me.clbSounds.Name = "clbSounds"
        Me.clbSounds.ScrollAlwaysVisible = True
        Me.clbSounds.Size = New System.Drawing.Size(393, 199)
        Me.clbSounds.Sorted = True
        Me.clbSounds.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.clbInterface)
        Me.TabPage3.ImageIndex = 2
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(405, 211)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Interface"
        Me.ttTip.SetToolTip(Me.TabPage3, "Interface")
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'clbInterface
        '
        Me.clbInterface.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbInterface.FormattingEnabled = True
        Me.clbInterface.Location = New System.Drawing.Point(6, 6)
        Me.clbInterface.Name = "clbInterface"
        Me.clbInterface.ScrollAlwaysVisible = True
        Me.clbInterface.Size = New System.Drawing.Size(393, 199)
        Me.clbInterface.Sorted = True
        Me.clbInterface.TabIndex = 1
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.clbMusic)
        Me.TabPage7.ImageIndex = 3
        Me.TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(405, 211)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Music"
        Me.ttTip.SetToolTip(Me.TabPage7, "Music")
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'clbMusic
        '
        Me.clbMusic.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbMusic.FormattingEnabled = True
        Me.clbMusic.Location = New System.Drawing.Point(6, 6)
        Me.clbMusic.Name = "clbMusic"
        Me.clbMusic.ScrollAlwaysVisible = True
        Me.clbMusic.Size = New System.Drawing.Size(393, 199)
        Me.clbMusic.Sorted = True
        Me.clbMusic.TabIndex = 2
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.clbOther)
        Me.TabPage4.ImageIndex = 4
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(405, 211)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Other"
        Me.ttTip.SetToolTip(Me.TabPage4, "Other")
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'clbOther
        '
        Me.clbOther.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbOther.FormattingEnabled = True
        Me.clbOther.Location = New System.Drawing.Point(6, 6)
        Me.clbOther.Name = "clbOther"
        Me.clbOther.ScrollAlwaysVisible = True
        Me.clbOther.Size = New System.Drawing.Size(393, 199)
        Me.clbOther.Sorted = True
        Me.clbOther.TabIndex = 1
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox5)
        Me.TabPage5.Controls.Add(Me.cbScrambleColors)
        Me.TabPage5.Controls.Add(Me.GroupBox4)
        Me.TabPage5.Controls.Add(Me.GroupBox2)
        Me.TabPage5.Controls.Add(Me.GroupBox3)
        Me.TabPage5.ImageIndex = 5
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(405, 211)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Colors"
        Me.ttTip.SetToolTip(Me.TabPage5, "Colors")
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.rbTcol2)
        Me.GroupBox5.Controls.Add(Me.rbTcolDef)
        Me.GroupBox5.Controls.Add(Me.rbTcol0)
        Me.GroupBox5.Controls.Add(Me.rbTcol1)
        Me.GroupBox5.Location = New System.Drawing.Point(316, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(83, 110)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Color Mode"
        '
        'rbTcol2
        '
        Me.rbTcol2.AutoSize = True
        Me.rbTcol2.Location = New System.Drawing.Point(6, 88)
        Me.rbTcol2.Name = "rbTcol2"
        Me.rbTcol2.Size = New System.Drawing.Size(72, 17)
        Me.rbTcol2.TabIndex = 28
        Me.rbTcol2.Text = "TeamPlay"
        Me.rbTcol2.UseVisualStyleBackColor = True
        '
        'rbTcolDef
        '
        Me.rbTcolDef.AutoSize = True
        Me.rbTcolDef.Checked = True
        Me.rbTcolDef.Location = New System.Drawing.Point(6, 19)
        Me.rbTcolDef.Name = "rbTcolDef"
        Me.rbTcolDef.Size = New System.Drawing.Size(59, 17)
        Me.rbTcolDef.TabIndex = 25
        Me.rbTcolDef.TabStop = True
        Me.rbTcolDef.Text = "Default"
        Me.rbTcolDef.UseVisualStyleBackColor = True
        '
        'rbTcol0
        '
        Me.rbTcol0.AutoSize = True
        Me.rbTcol0.Location = New System.Drawing.Point(6, 42)
        Me.rbTcol0.Name = "rbTcol0"
        Me.rbTcol0.Size = New System.Drawing.Size(39, 17)
        Me.rbTcol0.TabIndex = 26
        Me.rbTcol0.Text = "Off"
        Me.rbTcol0.UseVisualStyleBackColor = True
        '
        'rbTcol1
        '
        Me.rbTcol1.AutoSize = True
        Me.rbTcol1.Location = New System.Drawing.Point(6, 65)
        Me.rbTcol1.Name = "rbTcol1"
        Me.rbTcol1.Size = New System.Drawing.Size(44, 17)
        Me.rbTcol1.TabIndex = 27
        Me.rbTcol1.Text = "FFA"
        Me.rbTcol1.UseVisualStyleBackColor = True
        '
        'cbScrambleColors
        '
        Me.cbScrambleColors.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbScrambleColors.AutoSize = True
        Me.cbScrambleColors.Location = New System.Drawing.Point(162, 188)
        Me.cbScrambleColors.Name = "cbScrambleColors"
        Me.cbScrambleColors.Size = New System.Drawing.Size(124, 17)
        Me.cbScrambleColors.TabIndex = 23
        Me.cbScrambleColors.Text = "Scramble FFA Colors"
        Me.cbScrambleColors.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.btnDeletePreset)
        Me.GroupBox4.Controls.Add(Me.btnGamePrefsColors)
        Me.GroupBox4.Controls.Add(Me.btnSavePreset)
        Me.GroupBox4.Controls.Add(Me.btnLoadPreset)
        Me.GroupBox4.Controls.Add(Me.lbColorPresets)
        Me.GroupBox4.Location = New System.Drawing.Point(162, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(148, 176)
        Me.GroupBox4.TabIndex = 21
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Presets"
        '
        'btnDeletePreset
        '
        Me.btnDeletePreset.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnDeletePreset.Location = New System.Drawing.Point(51, 125)
        Me.btnDeletePreset.Name = "btnDeletePreset"
        Me.btnDeletePreset.Size = New System.Drawing.Size(46, 23)
        Me.btnDeletePreset.TabIndex = 24
        Me.btnDeletePreset.Text = "Delete"
        Me.btnDeletePreset.UseVisualStyleBackColor = True
        '
        'btnGamePrefsColors
        '
        Me.btnGamePrefsColors.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGamePrefsColors.Location = New System.Drawing.Point(6, 147)
        Me.btnGamePrefsColors.Name = "btnGamePrefsColors"
        Me.btnGamePrefsColors.Size = New System.Drawing.Size(136, 23)
        Me.btnGamePrefsColors.TabIndex = 21
        Me.btnGamePrefsColors.Text = "Copy Gameprefs"
        Me.btnGamePrefsColors.UseVisualStyleBackColor = True
        '
        'btnSavePreset
        '
        Me.btnSavePreset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSavePreset.Location = New System.Drawing.Point(96, 125)
        Me.btnSavePreset.Name = "btnSavePreset"
        Me.btnSavePreset.Size = New System.Drawing.Size(46, 23)
        Me.btnSavePreset.TabIndex = 23
        Me.btnSavePreset.Text = "Save"
        Me.btnSavePreset.UseVisualStyleBackColor = True
        '
        'btnLoadPreset
        '
        Me.btnLoadPreset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLoadPreset.Location = New System.Drawing.Point(6, 125)
        Me.btnLoadPreset.Name = "btnLoadPreset"
        Me.btnLoadPreset.Size = New System.Drawing.Size(46, 23)
        Me.btnLoadPreset.TabIndex = 22
        Me.btnLoadPreset.Text = "Load"
        Me.btnLoadPreset.UseVisualStyleBackColor = True
        '
        'lbColorPresets
        '
        Me.lbColorPresets.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbColorPresets.FormattingEnabled = True
        Me.lbColorPresets.Location = New System.Drawing.Point(6, 15)
        Me.lbColorPresets.Name = "lbColorPresets"
        Me.lbColorPresets.Size = New System.Drawing.Size(136, 108)
        Me.lbColorPresets.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.btnTeam1Color)
        Me.GroupBox2.Controls.Add(Me.btnTeam15Color)
        Me.GroupBox2.Controls.Add(Me.btnTeam0Color)
        Me.GroupBox2.Controls.Add(Me.btnTeam2Color)
        Me.GroupBox2.Controls.Add(Me.btnTeam13Color)
        Me.GroupBox2.Controls.Add(Me.btnTeam14Color)
        Me.GroupBox2.Controls.Add(Me.btnTeam3Color)
        Me.GroupBox2.Controls.Add(Me.btnTeam12Color)
        Me.GroupBox2.Controls.Add(Me.btnTeam4Color)
        Me.GroupBox2.Controls.Add(Me.btnTeam11Color)
        Me.GroupBox2.Controls.Add(Me.btnTeam5Color)
        Me.GroupBox2.Controls.Add(Me.btnTeam10Color)
        Me.GroupBox2.Controls.Add(Me.btnTeam6Color)
        Me.GroupBox2.Controls.Add(Me.btnTeam9Color)
        Me.GroupBox2.Controls.Add(Me.btnTeam7Color)
        Me.GroupBox2.Controls.Add(Me.btnTeam8Color)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 56)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(150, 149)
        Me.GroupBox2.TabIndex = 19
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "FFA Colors"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "-------------------------------------------"
        '
        'btnTeam1Color
        '
        Me.btnTeam1Color.Location = New System.Drawing.Point(6, 19)
        Me.btnTeam1Color.Name = "btnTeam1Color"
        Me.btnTeam1Color.Size = New System.Drawing.Size(30, 23)
        Me.btnTeam1Color.TabIndex = 4
        Me.btnTeam1Color.Text = "1"
        Me.btnTeam1Color.UseVisualStyleBackColor = True
        '
        'btnTeam15Color
        '
        Me.btnTeam15Color.Location = New System.Drawing.Point(78, 119)
        Me.btnTeam15Color.Name = "btnTeam15Color"
        Me.btnTeam15Color.Size = New System.Drawing.Size(30, 23)
        Me.btnTeam15Color.TabIndex = 18
        Me.btnTeam15Color.Text = "15"
        Me.btnTeam15Color.UseVisualStyleBackColor = True
        '
        'btnTeam0Color
        '
        Me.btnTeam0Color.Location = New System.Drawing.Point(114, 119)
        Me.btnTeam0Color.Name = "btnTeam0Color"
        Me.btnTeam0Color.Size = New System.Drawing.Size(30, 23)
        Me.btnTeam0Color.TabIndex = 3
        Me.btnTeam0Color.Text = "0"
        Me.btnTeam0Color.UseVisualStyleBackColor = True
        '
        'btnTeam2Color
        '
        Me.btnTeam2Color.Location = New System.Drawing.Point(42, 19)
        Me.btnTeam2Color.Name = "btnTeam2Color"
        Me.btnTeam2Color.Size = New System.Drawing.Size(30, 23)
        Me.btnTeam2Color.TabIndex = 5
        Me.btnTeam2Color.Text = "2"
        Me.btnTeam2Color.UseVisualStyleBackColor = True
        '
        'btnTeam13Color
        '
        Me.btnTeam13Color.Location = New System.Drawing.Point(6, 119)
        Me.btnTeam13Color.Name = "btnTeam13Color"
        Me.btnTeam13Color.Size = New System.Drawing.Size(30, 23)
        Me.btnTeam13Color.TabIndex = 16
        Me.btnTeam13Color.Text = "13"
        Me.btnTeam13Color.UseVisualStyleBackColor = True
        '
        'btnTeam14Color
        '
        Me.btnTeam14Color.Location = New System.Drawing.Point(42, 119)
        Me.btnTeam14Color.Name = "btnTeam14Color"
        Me.btnTeam14Color.Size = New System.Drawing.Size(30, 23)
        Me.btnTeam14Color.TabIndex = 17
        Me.btnTeam14Color.Text = "14"
        Me.btnTeam14Color.UseVisualStyleBackColor = True
        '
        'btnTeam3Color
        '
        Me.btnTeam3Color.Location = New System.Drawing.Point(78, 19)
        Me.btnTeam3Color.Name = "btnTeam3Color"
        Me.btnTeam3Color.Size = New System.Drawing.Size(30, 23)
        Me.btnTeam3Color.TabIndex = 6
        Me.btnTeam3Color.Text = "3"
        Me.btnTeam3Color.UseVisualStyleBackColor = True
        '
        'btnTeam12Color
        '
        Me.btnTeam12Color.Location = New System.Drawing.Point(114, 90)
        Me.btnTeam12Color.Name = "btnTeam12Color"
        Me.btnTeam12Color.Size = New System.Drawing.Size(30, 23)
        Me.btnTeam12Color.TabIndex = 15
        Me.btnTeam12Color.Text = "12"
        Me.btnTeam12Color.UseVisualStyleBackColor = True
        '
        'btnTeam4Color
        '
        Me.btnTeam4Color.Location = New System.Drawing.Point(114, 19)
        Me.btnTeam4Color.Name = "btnTeam4Color"
        Me.btnTeam4Color.Size = New System.Drawing.Size(30, 23)
        Me.btnTeam4Color.TabIndex = 7
        Me.btnTeam4Color.Text = "4"
        Me.btnTeam4Color.UseVisualStyleBackColor = True
        '
        'btnTeam11Color
        '
        Me.btnTeam11Color.Location = New System.Drawing.Point(78, 90)
        Me.btnTeam11Color.Name = "btnTeam11Color"
        Me.btnTeam11Color.Size = New System.Drawing.Size(30, 23)
        Me.btnTeam11Color.TabIndex = 14
        Me.btnTeam11Color.Text = "11"
        Me.btnTeam11Color.UseVisualStyleBackColor = True
        '
        'btnTeam5Color
        '
        Me.btnTeam5Color.Location = New System.Drawing.Point(6, 48)
        Me.btnTeam5Color.Name = "btnTeam5Color"
        Me.btnTeam5Color.Size = New System.Drawing.Size(30, 23)
        Me.btnTeam5Color.TabIndex = 8
        Me.btnTeam5Color.Text = "5"
        Me.btnTeam5Color.UseVisualStyleBackColor = True
        '
        'btnTeam10Color
        '
        Me.btnTeam10Color.Location = New System.Drawing.Point(42, 90)
        Me.btnTeam10Color.Name = "btnTeam10Color"
        Me.btnTeam10Color.Size = New System.Drawing.Size(30, 23)
        Me.btnTeam10Color.TabIndex = 13
        Me.btnTeam10Color.Text = "10"
        Me.btnTeam10Color.UseVisualStyleBackColor = True
        '
        'btnTeam6Color
        '
        Me.btnTeam6Color.Location = New System.Drawing.Point(42, 48)
        Me.btnTeam6Color.Name = "btnTeam6Color"
        Me.btnTeam6Color.Size = New System.Drawing.Size(30, 23)
        Me.btnTeam6Color.TabIndex = 9
        Me.btnTeam6Color.Text = "6"
        Me.btnTeam6Color.UseVisualStyleBackColor = True
        '
        'btnTeam9Color
        '
        Me.btnTeam9Color.Location = New System.Drawing.Point(6, 90)
        Me.btnTeam9Color.Name = "btnTeam9Color"
        Me.btnTeam9Color.Size = New System.Drawing.Size(30, 23)
        Me.btnTeam9Color.TabIndex = 12
        Me.btnTeam9Color.Text = "9"
        Me.btnTeam9Color.UseVisualStyleBackColor = True
        '
        'btnTeam7Color
        '
        Me.btnTeam7Color.Location = New System.Drawing.Point(78, 48)
        Me.btnTeam7Color.Name = "btnTeam7Color"
        Me.btnTeam7Color.Size = New System.Drawing.Size(30, 23)
        Me.btnTeam7Color.TabIndex = 10
        Me.btnTeam7Color.Text = "7"
        Me.btnTeam7Color.UseVisualStyleBackColor = True
        '
        'btnTeam8Color
        '
        Me.btnTeam8Color.Location = New System.Drawing.Point(114, 48)
        Me.btnTeam8Color.Name = "btnTeam8Color"
        Me.btnTeam8Color.Size = New System.Drawing.Size(30, 23)
        Me.btnTeam8Color.TabIndex = 11
        Me.btnTeam8Color.Text = "8"
        Me.btnTeam8Color.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnTeamAColor)
        Me.GroupBox3.Controls.Add(Me.btnTeamBColor)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(150, 44)
        Me.GroupBox3.TabIndex = 20
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "TeamPlay Colors"
        '
        'btnTeamAColor
        '
        Me.btnTeamAColor.Location = New System.Drawing.Point(6, 15)
        Me.btnTeamAColor.Name = "btnTeamAColor"
        Me.btnTeamAColor.Size = New System.Drawing.Size(66, 23)
        Me.btnTeamAColor.TabIndex = 0
        Me.btnTeamAColor.Text = "Team A"
        Me.btnTeamAColor.UseVisualStyleBackColor = True
        '
        'btnTeamBColor
        '
        Me.btnTeamBColor.Location = New System.Drawing.Point(76, 15)
        Me.btnTeamBColor.Name = "btnTeamBColor"
        Me.btnTeamBColor.Size = New System.Drawing.Size(66, 23)
        Me.btnTeamBColor.TabIndex = 2
        Me.btnTeamBColor.Text = "Team B"
        Me.btnTeamBColor.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.chkTextTabs)
        Me.TabPage6.Controls.Add(Me.chkNag)
        Me.TabPage6.Controls.Add(Me.chkJunction)
        Me.TabPage6.Controls.Add(Me.btnEmergencyRemove)
        Me.TabPage6.Controls.Add(Me.GroupBox1)
        Me.TabPage6.Controls.Add(Me.btnDirLocalPrefsChange)
        Me.TabPage6.Controls.Add(Me.tbDirLocalPrefs)
        Me.TabPage6.Controls.Add(Me.btnDirLocalPrefs)
        Me.TabPage6.Controls.Add(Me.btnDirExternalChange)
        Me.TabPage6.Controls.Add(Me.btnDirLocalChange)
        Me.TabPage6.Controls.Add(Me.btnRefresh)
        Me.TabPage6.Controls.Add(Me.tbDirExternal)
        Me.TabPage6.Controls.Add(Me.btnDirExternal)
        Me.TabPage6.Controls.Add(Me.btnDirLocal)
        Me.TabPage6.Controls.Add(Me.tbDirLocal)
        Me.TabPage6.ImageIndex = 6
        Me.TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(405, 211)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "LMM Settings"
        Me.ttTip.SetToolTip(Me.TabPage6, "LMM Settings")
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'chkNag
        '
        Me.chkNag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkNag.AutoSize = True
        Me.chkNag.Checked = True
        Me.chkNag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNag.Location = New System.Drawing.Point(136, 191)
        Me.chkNag.Name = "chkNag"
        Me.chkNag.Size = New System.Drawing.Size(139, 17)
        Me.chkNag.TabIndex = 11
        Me.chkNag.Text = "Are You Sure Questions"
        Me.ttTip.SetToolTip(Me.chkNag, "If off, you will not be nagged when loading color presets or clearing colors.")
        Me.chkNag.UseVisualStyleBackColor = True
        '
        'chkJunction
        '
        Me.chkJunction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkJunction.AutoSize = True
        Me.chkJunction.Checked = True
        Me.chkJunction.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkJunction.Location = New System.Drawing.Point(136, 145)
        Me.chkJunction.Name = "chkJunction"
        Me.chkJunction.Size = New System.Drawing.Size(93, 17)
        Me.chkJunction.TabIndex = 4
        Me.chkJunction.Text = "Use Junctions"
        Me.ttTip.SetToolTip(Me.chkJunction, "If off, MakeJunction will still attempt to remove junctions as if they exist for " & _
                "safety reasons.")
        Me.chkJunction.UseVisualStyleBackColor = True
        '
        'btnEmergencyRemove
        '
        Me.btnEmergencyRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEmergencyRemove.Location = New System.Drawing.Point(3, 185)
        Me.btnEmergencyRemove.Name = "btnEmergencyRemove"
        Me.btnEmergencyRemove.Size = New System.Drawing.Size(127, 23)
        Me.btnEmergencyRemove.TabIndex = 10
        Me.btnEmergencyRemove.Text = "Emergency Kill Addons"
        Me.btnEmergencyRemove.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.btnRestBack)
        Me.GroupBox1.Controls.Add(Me.btnDelBack)
        Me.GroupBox1.Location = New System.Drawing.Point(289, 133)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(113, 75)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "LocalPrefs Backup"
        '
        'btnRestBack
        '
        Me.btnRestBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRestBack.Location = New System.Drawing.Point(6, 17)
        Me.btnRestBack.Name = "btnRestBack"
        Me.btnRestBack.Size = New System.Drawing.Size(101, 23)
        Me.btnRestBack.TabIndex = 11
        Me.btnRestBack.Text = "Restore Backup"
        Me.btnRestBack.UseVisualStyleBackColor = True
        '
        'btnDelBack
        '
        Me.btnDelBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelBack.Location = New System.Drawing.Point(6, 46)
        Me.btnDelBack.Name = "btnDelBack"
        Me.btnDelBack.Size = New System.Drawing.Size(101, 23)
        Me.btnDelBack.TabIndex = 10
        Me.btnDelBack.Text = "Make Backup"
        Me.btnDelBack.UseVisualStyleBackColor = True
        '
        'btnDirLocalPrefsChange
        '
        Me.btnDirLocalPrefsChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDirLocalPrefsChange.Enabled = False
        Me.btnDirLocalPrefsChange.Location = New System.Drawing.Point(285, 61)
        Me.btnDirLocalPrefsChange.Name = "btnDirLocalPrefsChange"
        Me.btnDirLocalPrefsChange.Size = New System.Drawing.Size(21, 23)
        Me.btnDirLocalPrefsChange.TabIndex = 9
        Me.btnDirLocalPrefsChange.Text = ">"
        Me.btnDirLocalPrefsChange.UseVisualStyleBackColor = True
        '
        'tbDirLocalPrefs
        '
        Me.tbDirLocalPrefs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDirLocalPrefs.Location = New System.Drawing.Point(3, 63)
        Me.tbDirLocalPrefs.Name = "tbDirLocalPrefs"
        Me.tbDirLocalPrefs.Size = New System.Drawing.Size(276, 20)
        Me.tbDirLocalPrefs.TabIndex = 8
        '
        'btnDirLocalPrefs
        '
        Me.btnDirLocalPrefs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDirLocalPrefs.Location = New System.Drawing.Point(312, 61)
        Me.btnDirLocalPrefs.Name = "btnDirLocalPrefs"
        Me.btnDirLocalPrefs.Size = New System.Drawing.Size(90, 23)
        Me.btnDirLocalPrefs.TabIndex = 7
        Me.btnDirLocalPrefs.Text = "Local Prefs"
        Me.btnDirLocalPrefs.UseVisualStyleBackColor = True
        '
        'btnDirExternalChange
        '
        Me.btnDirExternalChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDirExternalChange.Enabled = False
        Me.btnDirExternalChange.Location = New System.Drawing.Point(285, 32)
        Me.btnDirExternalChange.Name = "btnDirExternalChange"
        Me.btnDirExternalChange.Size = New System.Drawing.Size(21, 23)
        Me.btnDirExternalChange.TabIndex = 6
        Me.btnDirExternalChange.Text = ">"
        Me.btnDirExternalChange.UseVisualStyleBackColor = True
        '
        'btnDirLocalChange
        '
        Me.btnDirLocalChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDirLocalChange.Enabled = False
        Me.btnDirLocalChange.Location = New System.Drawing.Point(285, 3)
        Me.btnDirLocalChange.Name = "btnDirLocalChange"
        Me.btnDirLocalChange.Size = New System.Drawing.Size(21, 23)
        Me.btnDirLocalChange.TabIndex = 5
        Me.btnDirLocalChange.Text = ">"
        Me.btnDirLocalChange.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRefresh.Location = New System.Drawing.Point(3, 156)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(97, 23)
        Me.btnRefresh.TabIndex = 4
        Me.btnRefresh.Text = "Clear and Relist"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'tbDirExternal
        '
        Me.tbDirExternal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.tbDirExternal.Location = New System.Drawing.Point(3, 34)
        Me.tbDirExternal.Name = "tbDirExternal"
        Me.tbDirExternal.Size = New System.Drawing.Size(276, 20)
        Me.tbDirExternal.TabIndex = 3
        '
        'btnDirExternal
        '
        Me.btnDirExternal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDirExternal.Location = New System.Drawing.Point(312, 32)
        Me.btnDirExternal.Name = "btnDirExternal"
        Me.btnDirExternal.Size = New System.Drawing.Size(90, 23)
        Me.btnDirExternal.TabIndex = 2
        Me.btnDirExternal.Text = "Active Addons"
        Me.btnDirExternal.UseVisualStyleBackColor = True
        '
        'btnDirLocal
        '
        Me.btnDirLocal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDirLocal.Location = New System.Drawing.Point(312, 3)
        Me.btnDirLocal.Name = "btnDirLocal"
        Me.btnDirLocal.Size = New System.Drawing.Size(90, 23)
        Me.btnDirLocal.TabIndex = 1
        Me.btnDirLocal.Text = "Local Addons"
        Me.btnDirLocal.UseVisualStyleBackColor = True
        '
        'tbDirLocal
        '
        Me.tbDirLocal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.tbDirLocal.Location = New System.Drawing.Point(3, 5)
        Me.tbDirLocal.Name = "tbDirLocal"
        Me.tbDirLocal.Size = New System.Drawing.Size(276, 20)
        Me.tbDirLocal.TabIndex = 0
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(9, 254)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(0, 13)
        Me.lblInfo.TabIndex = 2
        '
        'lbLog
        '
        Me.lbLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbLog.FormattingEnabled = True
        Me.lbLog.Location = New System.Drawing.Point(12, 358)
        Me.lbLog.Name = "lbLog"
        Me.lbLog.ScrollAlwaysVisible = True
        Me.lbLog.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lbLog.Size = New System.Drawing.Size(413, 82)
        Me.lbLog.TabIndex = 3
        '
        'ofdOpenFile
        '
        Me.ofdOpenFile.FileName = "OpenFileDialog1"
        '
        'btnImage
        '
        Me.btnImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImage.Location = New System.Drawing.Point(330, 257)
        Me.btnImage.Name = "btnImage"
        Me.btnImage.Size = New System.Drawing.Size(95, 95)
        Me.btnImage.TabIndex = 5
        Me.btnImage.UseVisualStyleBackColor = True
        Me.btnImage.Visible = False
        '
        'tabIcons
        '
        Me.tabIcons.ImageStream = CType(resources.GetObject("tabIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.tabIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.tabIcons.Images.SetKeyName(0, "map.png")
        Me.tabIcons.Images.SetKeyName(1, "sound2.png")
        Me.tabIcons.Images.SetKeyName(2, "page_white_text.png")
        Me.tabIcons.Images.SetKeyName(3, "music.png")
        Me.tabIcons.Images.SetKeyName(4, "brick.png")
        Me.tabIcons.Images.SetKeyName(5, "palette.png")
        Me.tabIcons.Images.SetKeyName(6, "wrench.png")
        '
        'chkTextTabs
        '
        Me.chkTextTabs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTextTabs.AutoSize = True
        Me.chkTextTabs.Location = New System.Drawing.Point(136, 168)
        Me.chkTextTabs.Name = "chkTextTabs"
        Me.chkTextTabs.Size = New System.Drawing.Size(124, 17)
        Me.chkTextTabs.TabIndex = 12
        Me.chkTextTabs.Text = "Collapse Tab Names"
        Me.chkTextTabs.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(437, 452)
        Me.Controls.Add(Me.btnImage)
        Me.Controls.Add(Me.lbLog)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.tabPane)
        Me.Name = "frmMain"
        Me.Text = "Local Mod Manager 1"
        Me.tabPane.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

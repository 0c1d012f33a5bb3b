<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSavePreset
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkTeam0Color = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkTeam15Color = New System.Windows.Forms.CheckBox()
        Me.chkTeam1Color = New System.Windows.Forms.CheckBox()
        Me.chkTeam14Color = New System.Windows.Forms.CheckBox()
        Me.chkTeam2Color = New System.Windows.Forms.CheckBox()
        Me.chkTeam13Color = New System.Windows.Forms.CheckBox()
        Me.chkTeam3Color = New System.Windows.Forms.CheckBox()
        Me.chkTeam12Color = New System.Windows.Forms.CheckBox()
        Me.chkTeam4Color = New System.Windows.Forms.CheckBox()
        Me.chkTeam11Color = New System.Windows.Forms.CheckBox()
        Me.chkTeam5Color = New System.Windows.Forms.CheckBox()
        Me.chkTeam10Color = New System.Windows.Forms.CheckBox()
        Me.chkTeam6Color = New System.Windows.Forms.CheckBox()
        Me.chkTeam9Color = New System.Windows.Forms.CheckBox()
        Me.chkTeam7Color = New System.Windows.Forms.CheckBox()
        Me.chkTeam8Color = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkTeamAColor = New System.Windows.Forms.CheckBox()
        Me.chkTeamBColor = New System.Windows.Forms.CheckBox()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.chkScrambleColors = New System.Windows.Forms.CheckBox()
        Me.chkColorMode = New System.Windows.Forms.CheckBox()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkTeam0Color)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.chkTeam15Color)
        Me.GroupBox2.Controls.Add(Me.chkTeam1Color)
        Me.GroupBox2.Controls.Add(Me.chkTeam14Color)
        Me.GroupBox2.Controls.Add(Me.chkTeam2Color)
        Me.GroupBox2.Controls.Add(Me.chkTeam13Color)
        Me.GroupBox2.Controls.Add(Me.chkTeam3Color)
        Me.GroupBox2.Controls.Add(Me.chkTeam12Color)
        Me.GroupBox2.Controls.Add(Me.chkTeam4Color)
        Me.GroupBox2.Controls.Add(Me.chkTeam11Color)
        Me.GroupBox2.Controls.Add(Me.chkTeam5Color)
        Me.GroupBox2.Controls.Add(Me.chkTeam10Color)
        Me.GroupBox2.Controls.Add(Me.chkTeam6Color)
        Me.GroupBox2.Controls.Add(Me.chkTeam9Color)
        Me.GroupBox2.Controls.Add(Me.chkTeam7Color)
        Me.GroupBox2.Controls.Add(Me.chkTeam8Color)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 62)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(155, 119)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "FFA Colors"
        '
        'chkTeam0Color
        '
        Me.chkTeam0Color.AutoSize = True
        Me.chkTeam0Color.Location = New System.Drawing.Point(114, 98)
        Me.chkTeam0Color.Name = "chkTeam0Color"
        Me.chkTeam0Color.Size = New System.Drawing.Size(32, 17)
        Me.chkTeam0Color.TabIndex = 38
        Me.chkTeam0Color.Text = "0"
        Me.chkTeam0Color.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "-------------------------------------------"
        '
        'chkTeam15Color
        '
        Me.chkTeam15Color.AutoSize = True
        Me.chkTeam15Color.Location = New System.Drawing.Point(78, 98)
        Me.chkTeam15Color.Name = "chkTeam15Color"
        Me.chkTeam15Color.Size = New System.Drawing.Size(38, 17)
        Me.chkTeam15Color.TabIndex = 37
        Me.chkTeam15Color.Text = "15"
        Me.chkTeam15Color.UseVisualStyleBackColor = True
        '
        'chkTeam1Color
        '
        Me.chkTeam1Color.AutoSize = True
        Me.chkTeam1Color.Location = New System.Drawing.Point(6, 19)
        Me.chkTeam1Color.Name = "chkTeam1Color"
        Me.chkTeam1Color.Size = New System.Drawing.Size(32, 17)
        Me.chkTeam1Color.TabIndex = 23
        Me.chkTeam1Color.Text = "1"
        Me.chkTeam1Color.UseVisualStyleBackColor = True
        '
        'chkTeam14Color
        '
        Me.chkTeam14Color.AutoSize = True
        Me.chkTeam14Color.Location = New System.Drawing.Point(42, 98)
        Me.chkTeam14Color.Name = "chkTeam14Color"
        Me.chkTeam14Color.Size = New System.Drawing.Size(38, 17)
        Me.chkTeam14Color.TabIndex = 36
        Me.chkTeam14Color.Text = "14"
        Me.chkTeam14Color.UseVisualStyleBackColor = True
        '
        'chkTeam2Color
        '
        Me.chkTeam2Color.AutoSize = True
        Me.chkTeam2Color.Location = New System.Drawing.Point(42, 19)
        Me.chkTeam2Color.Name = "chkTeam2Color"
        Me.chkTeam2Color.Size = New System.Drawing.Size(32, 17)
        Me.chkTeam2Color.TabIndex = 24
        Me.chkTeam2Color.Text = "2"
        Me.chkTeam2Color.UseVisualStyleBackColor = True
        '
        'chkTeam13Color
        '
        Me.chkTeam13Color.AutoSize = True
        Me.chkTeam13Color.Location = New System.Drawing.Point(6, 98)
        Me.chkTeam13Color.Name = "chkTeam13Color"
        Me.chkTeam13Color.Size = New System.Drawing.Size(38, 17)
        Me.chkTeam13Color.TabIndex = 35
        Me.chkTeam13Color.Text = "13"
        Me.chkTeam13Color.UseVisualStyleBackColor = True
        '
        'chkTeam3Color
        '
        Me.chkTeam3Color.AutoSize = True
        Me.chkTeam3Color.Location = New System.Drawing.Point(78, 19)
        Me.chkTeam3Color.Name = "chkTeam3Color"
        Me.chkTeam3Color.Size = New System.Drawing.Size(32, 17)
        Me.chkTeam3Color.TabIndex = 25
        Me.chkTeam3Color.Text = "3"
        Me.chkTeam3Color.UseVisualStyleBackColor = True
        '
        'chkTeam12Color
        '
        Me.chkTeam12Color.AutoSize = True
        Me.chkTeam12Color.Location = New System.Drawing.Point(114, 75)
        Me.chkTeam12Color.Name = "chkTeam12Color"
        Me.chkTeam12Color.Size = New System.Drawing.Size(38, 17)
        Me.chkTeam12Color.TabIndex = 34
        Me.chkTeam12Color.Text = "12"
        Me.chkTeam12Color.UseVisualStyleBackColor = True
        '
        'chkTeam4Color
        '
        Me.chkTeam4Color.AutoSize = True
        Me.chkTeam4Color.Location = New System.Drawing.Point(114, 19)
        Me.chkTeam4Color.Name = "chkTeam4Color"
        Me.chkTeam4Color.Size = New System.Drawing.Size(32, 17)
        Me.chkTeam4Color.TabIndex = 26
        Me.chkTeam4Color.Text = "4"
        Me.chkTeam4Color.UseVisualStyleBackColor = True
        '
        'chkTeam11Color
        '
        Me.chkTeam11Color.AutoSize = True
        Me.chkTeam11Color.Location = New System.Drawing.Point(78, 75)
        Me.chkTeam11Color.Name = "chkTeam11Color"
        Me.chkTeam11Color.Size = New System.Drawing.Size(38, 17)
        Me.chkTeam11Color.TabIndex = 33
        Me.chkTeam11Color.Text = "11"
        Me.chkTeam11Color.UseVisualStyleBackColor = True
        '
        'chkTeam5Color
        '
        Me.chkTeam5Color.AutoSize = True
        Me.chkTeam5Color.Location = New System.Drawing.Point(6, 42)
        Me.chkTeam5Color.Name = "chkTeam5Color"
        Me.chkTeam5Color.Size = New System.Drawing.Size(32, 17)
        Me.chkTeam5Color.TabIndex = 27
        Me.chkTeam5Color.Text = "5"
        Me.chkTeam5Color.UseVisualStyleBackColor = True
        '
        'chkTeam10Color
        '
        Me.chkTeam10Color.AutoSize = True
        Me.chkTeam10Color.Location = New System.Drawing.Point(42, 75)
        Me.chkTeam10Color.Name = "chkTeam10Color"
        Me.chkTeam10Color.Size = New System.Drawing.Size(38, 17)
        Me.chkTeam10Color.TabIndex = 32
        Me.chkTeam10Color.Text = "10"
        Me.chkTeam10Color.UseVisualStyleBackColor = True
        '
        'chkTeam6Color
        '
        Me.chkTeam6Color.AutoSize = True
        Me.chkTeam6Color.Location = New System.Drawing.Point(42, 42)
        Me.chkTeam6Color.Name = "chkTeam6Color"
        Me.chkTeam6Color.Size = New System.Drawing.Size(32, 17)
        Me.chkTeam6Color.TabIndex = 28
        Me.chkTeam6Color.Text = "6"
        Me.chkTeam6Color.UseVisualStyleBackColor = True
        '
        'chkTeam9Color
        '
        Me.chkTeam9Color.AutoSize = True
        Me.chkTeam9Color.Location = New System.Drawing.Point(6, 75)
        Me.chkTeam9Color.Name = "chkTeam9Color"
        Me.chkTeam9Color.Size = New System.Drawing.Size(32, 17)
        Me.chkTeam9Color.TabIndex = 31
        Me.chkTeam9Color.Text = "9"
        Me.chkTeam9Color.UseVisualStyleBackColor = True
        '
        'chkTeam7Color
        '
        Me.chkTeam7Color.AutoSize = True
        Me.chkTeam7Color.Location = New System.Drawing.Point(78, 42)
        Me.chkTeam7Color.Name = "chkTeam7Color"
        Me.chkTeam7Color.Size = New System.Drawing.Size(32, 17)
        Me.chkTeam7Color.TabIndex = 29
        Me.chkTeam7Color.Text = "7"
        Me.chkTeam7Color.UseVisualStyleBackColor = True
        '
        'chkTeam8Color
        '
        Me.chkTeam8Color.AutoSize = True
        Me.chkTeam8Color.Location = New System.Drawing.Point(114, 42)
        Me.chkTeam8Color.Name = "chkTeam8Color"
        Me.chkTeam8Color.Size = New System.Drawing.Size(32, 17)
        Me.chkTeam8Color.TabIndex = 30
        Me.chkTeam8Color.Text = "8"
        Me.chkTeam8Color.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkTeamAColor)
        Me.GroupBox3.Controls.Add(Me.chkTeamBColor)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(155, 44)
        Me.GroupBox3.TabIndex = 22
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "TeamPlay Colors"
        '
        'chkTeamAColor
        '
        Me.chkTeamAColor.AutoSize = True
        Me.chkTeamAColor.Location = New System.Drawing.Point(6, 19)
        Me.chkTeamAColor.Name = "chkTeamAColor"
        Me.chkTeamAColor.Size = New System.Drawing.Size(63, 17)
        Me.chkTeamAColor.TabIndex = 23
        Me.chkTeamAColor.Text = "Team A"
        Me.chkTeamAColor.UseVisualStyleBackColor = True
        '
        'chkTeamBColor
        '
        Me.chkTeamBColor.AutoSize = True
        Me.chkTeamBColor.Location = New System.Drawing.Point(78, 19)
        Me.chkTeamBColor.Name = "chkTeamBColor"
        Me.chkTeamBColor.Size = New System.Drawing.Size(63, 17)
        Me.chkTeamBColor.TabIndex = 24
        Me.chkTeamBColor.Text = "Team B"
        Me.chkTeamBColor.UseVisualStyleBackColor = True
        '
        'btnCancle
        '
        Me.btnCancle.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancle.Location = New System.Drawing.Point(12, 233)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(155, 23)
        Me.btnCancle.TabIndex = 23
        Me.btnCancle.Text = "Cancel"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSave.Enabled = False
        Me.btnSave.Location = New System.Drawing.Point(12, 262)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(155, 23)
        Me.btnSave.TabIndex = 24
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'chkScrambleColors
        '
        Me.chkScrambleColors.AutoSize = True
        Me.chkScrambleColors.Location = New System.Drawing.Point(12, 187)
        Me.chkScrambleColors.Name = "chkScrambleColors"
        Me.chkScrambleColors.Size = New System.Drawing.Size(124, 17)
        Me.chkScrambleColors.TabIndex = 25
        Me.chkScrambleColors.Text = "Scramble FFA Colors"
        Me.chkScrambleColors.UseVisualStyleBackColor = True
        '
        'chkColorMode
        '
        Me.chkColorMode.AutoSize = True
        Me.chkColorMode.Location = New System.Drawing.Point(12, 210)
        Me.chkColorMode.Name = "chkColorMode"
        Me.chkColorMode.Size = New System.Drawing.Size(80, 17)
        Me.chkColorMode.TabIndex = 26
        Me.chkColorMode.Text = "Color Mode"
        Me.chkColorMode.UseVisualStyleBackColor = True
        '
        'frmSavePreset
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(179, 297)
        Me.Controls.Add(Me.chkColorMode)
        Me.Controls.Add(Me.chkScrambleColors)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancle)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSavePreset"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Save Preset"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkTeamAColor As System.Windows.Forms.CheckBox
    Friend WithEvents chkTeamBColor As System.Windows.Forms.CheckBox
    Friend WithEvents chkTeam1Color As System.Windows.Forms.CheckBox
    Friend WithEvents chkTeam2Color As System.Windows.Forms.CheckBox
    Friend WithEvents chkTeam3Color As System.Windows.Forms.CheckBox
    Friend WithEvents chkTeam4Color As System.Windows.Forms.CheckBox
    Friend WithEvents chkTeam5Color As System.Windows.Forms.CheckBox
    Friend WithEvents chkTeam6Color As System.Windows.Forms.CheckBox
    Friend WithEvents chkTeam7Color As System.Windows.Forms.CheckBox
    Friend WithEvents chkTeam8Color As System.Windows.Forms.CheckBox
    Friend WithEvents chkTeam9Color As System.Windows.Forms.CheckBox
    Friend WithEvents chkTeam10Color As System.Windows.Forms.CheckBox
    Friend WithEvents chkTeam11Color As System.Windows.Forms.CheckBox
    Friend WithEvents chkTeam12Color As System.Windows.Forms.CheckBox
    Friend WithEvents chkTeam13Color As System.Windows.Forms.CheckBox
    Friend WithEvents chkTeam14Color As System.Windows.Forms.CheckBox
    Friend WithEvents chkTeam15Color As System.Windows.Forms.CheckBox
    Friend WithEvents chkTeam0Color As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents chkScrambleColors As System.Windows.Forms.CheckBox
    Friend WithEvents chkColorMode As System.Windows.Forms.CheckBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImage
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
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pbLargeImage = New System.Windows.Forms.PictureBox
        Me.btnLargeImage = New System.Windows.Forms.Button
        CType(Me.pbLargeImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbLargeImage
        '
        Me.pbLargeImage.Location = New System.Drawing.Point(0, 0)
        Me.pbLargeImage.Name = "pbLargeImage"
        Me.pbLargeImage.Size = New System.Drawing.Size(108, 59)
        Me.pbLargeImage.TabIndex = 0
        Me.pbLargeImage.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbLargeImage, "Click To Close")
        '
        'btnLargeImage
        '
        Me.btnLargeImage.Location = New System.Drawing.Point(0, 0)
        Me.btnLargeImage.Name = "btnLargeImage"
        Me.btnLargeImage.Size = New System.Drawing.Size(65, 65)
        Me.btnLargeImage.TabIndex = 1
        Me.btnLargeImage.Text = "Play"
        Me.btnLargeImage.UseVisualStyleBackColor = True
        '
        'frmImage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(108, 59)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnLargeImage)
        Me.Controls.Add(Me.pbLargeImage)
        Me.Cursor = System.Windows.Forms.Cursors.No
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImage"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Image"
        Me.ToolTip1.SetToolTip(Me, "Click To Close")
        CType(Me.pbLargeImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbLargeImage As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnLargeImage As System.Windows.Forms.Button
End Class

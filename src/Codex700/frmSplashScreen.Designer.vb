<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplashScreen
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
        Me.rtbProgrammInfo = New System.Windows.Forms.RichTextBox()
        Me.picSYLEDOR = New System.Windows.Forms.PictureBox()
        Me.picGartaza = New System.Windows.Forms.PictureBox()
        CType(Me.picSYLEDOR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGartaza, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rtbProgrammInfo
        '
        Me.rtbProgrammInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbProgrammInfo.BackColor = System.Drawing.SystemColors.Window
        Me.rtbProgrammInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbProgrammInfo.Location = New System.Drawing.Point(12, 93)
        Me.rtbProgrammInfo.Name = "rtbProgrammInfo"
        Me.rtbProgrammInfo.ReadOnly = True
        Me.rtbProgrammInfo.Size = New System.Drawing.Size(308, 144)
        Me.rtbProgrammInfo.TabIndex = 0
        Me.rtbProgrammInfo.Text = ""
        '
        'picSYLEDOR
        '
        Me.picSYLEDOR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSYLEDOR.Image = My.Resources.Resources.SYLEDOR_logo
        Me.picSYLEDOR.Location = New System.Drawing.Point(12, 12)
        Me.picSYLEDOR.Name = "picSYLEDOR"
        Me.picSYLEDOR.Size = New System.Drawing.Size(129, 68)
        Me.picSYLEDOR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSYLEDOR.TabIndex = 1
        Me.picSYLEDOR.TabStop = False
        '
        'picGartaza
        '
        Me.picGartaza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picGartaza.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picGartaza.Image = My.Resources.Resources.Gartaza_logo
        Me.picGartaza.Location = New System.Drawing.Point(230, 12)
        Me.picGartaza.Name = "picGartaza"
        Me.picGartaza.Size = New System.Drawing.Size(90, 68)
        Me.picGartaza.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picGartaza.TabIndex = 2
        Me.picGartaza.TabStop = False
        '
        'frmSplashScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(332, 249)
        Me.Controls.Add(Me.picGartaza)
        Me.Controls.Add(Me.picSYLEDOR)
        Me.Controls.Add(Me.rtbProgrammInfo)
        Me.Name = "frmSplashScreen"
        Me.Text = "SplashScreen"
        CType(Me.picSYLEDOR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGartaza, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rtbProgrammInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents picSYLEDOR As System.Windows.Forms.PictureBox
    Friend WithEvents picGartaza As System.Windows.Forms.PictureBox
End Class

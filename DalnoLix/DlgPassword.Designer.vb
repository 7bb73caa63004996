<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgPassword
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents SkinLabel3 As System.Windows.Forms.Label
    Public WithEvents SkinLabel2 As System.Windows.Forms.Label
    Public WithEvents SkinLabel1 As System.Windows.Forms.Label
    Public WithEvents txtPws3 As System.Windows.Forms.TextBox
    Public WithEvents txtPws2 As System.Windows.Forms.TextBox
    Public WithEvents txtPws1 As System.Windows.Forms.TextBox
    Public WithEvents CancelButton As System.Windows.Forms.Button
    Public WithEvents OKButton As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SkinLabel3 = New System.Windows.Forms.Label()
        Me.SkinLabel2 = New System.Windows.Forms.Label()
        Me.SkinLabel1 = New System.Windows.Forms.Label()
        Me.txtPws3 = New System.Windows.Forms.TextBox()
        Me.txtPws2 = New System.Windows.Forms.TextBox()
        Me.txtPws1 = New System.Windows.Forms.TextBox()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labHelp = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SkinLabel3
        '
        Me.SkinLabel3.Location = New System.Drawing.Point(21, 88)
        Me.SkinLabel3.Name = "SkinLabel3"
        Me.SkinLabel3.Size = New System.Drawing.Size(81, 17)
        Me.SkinLabel3.TabIndex = 7
        Me.SkinLabel3.Text = "新密码重复:"
        '
        'SkinLabel2
        '
        Me.SkinLabel2.Location = New System.Drawing.Point(21, 53)
        Me.SkinLabel2.Name = "SkinLabel2"
        Me.SkinLabel2.Size = New System.Drawing.Size(81, 17)
        Me.SkinLabel2.TabIndex = 6
        Me.SkinLabel2.Text = "新密码:"
        '
        'SkinLabel1
        '
        Me.SkinLabel1.Location = New System.Drawing.Point(21, 19)
        Me.SkinLabel1.Name = "SkinLabel1"
        Me.SkinLabel1.Size = New System.Drawing.Size(89, 17)
        Me.SkinLabel1.TabIndex = 5
        Me.SkinLabel1.Text = "旧密码:"
        '
        'txtPws3
        '
        Me.txtPws3.AcceptsReturn = True
        Me.txtPws3.BackColor = System.Drawing.SystemColors.Window
        Me.txtPws3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPws3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPws3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPws3.Location = New System.Drawing.Point(115, 86)
        Me.txtPws3.MaxLength = 10
        Me.txtPws3.Name = "txtPws3"
        Me.txtPws3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPws3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPws3.Size = New System.Drawing.Size(120, 21)
        Me.txtPws3.TabIndex = 2
        '
        'txtPws2
        '
        Me.txtPws2.AcceptsReturn = True
        Me.txtPws2.BackColor = System.Drawing.SystemColors.Window
        Me.txtPws2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPws2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPws2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPws2.Location = New System.Drawing.Point(115, 51)
        Me.txtPws2.MaxLength = 10
        Me.txtPws2.Name = "txtPws2"
        Me.txtPws2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPws2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPws2.Size = New System.Drawing.Size(120, 21)
        Me.txtPws2.TabIndex = 1
        '
        'txtPws1
        '
        Me.txtPws1.AcceptsReturn = True
        Me.txtPws1.BackColor = System.Drawing.SystemColors.Window
        Me.txtPws1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPws1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPws1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPws1.Location = New System.Drawing.Point(115, 17)
        Me.txtPws1.MaxLength = 10
        Me.txtPws1.Name = "txtPws1"
        Me.txtPws1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPws1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPws1.Size = New System.Drawing.Size(120, 21)
        Me.txtPws1.TabIndex = 0
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Location = New System.Drawing.Point(309, 44)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(81, 25)
        Me.CancelButton.TabIndex = 4
        Me.CancelButton.Text = "取消(&N)"
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(309, 12)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(81, 25)
        Me.OKButton.TabIndex = 3
        Me.OKButton.Text = "确定(&Y)"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.labHelp})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 124)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(402, 22)
        Me.StatusStrip1.TabIndex = 9
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(35, 17)
        Me.ToolStripStatusLabel1.Text = "帮助:"
        '
        'labHelp
        '
        Me.labHelp.Name = "labHelp"
        Me.labHelp.Size = New System.Drawing.Size(203, 17)
        Me.labHelp.Text = "先输入旧密码,然后输入二次新的密码"
        '
        'DlgPassword
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(402, 146)
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.SkinLabel3)
        Me.Controls.Add(Me.SkinLabel2)
        Me.Controls.Add(Me.SkinLabel1)
        Me.Controls.Add(Me.txtPws3)
        Me.Controls.Add(Me.txtPws2)
        Me.Controls.Add(Me.txtPws1)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OKButton)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(184, 250)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgPassword"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "密码设置"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labHelp As System.Windows.Forms.ToolStripStatusLabel
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCOptionSafe
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCOptionSafe))
        Me.chkRight = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.xAutoLogoutTime = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.xAutoLogout = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        CType(Me.xAutoLogoutTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkRight
        '
        Me.chkRight.BackColor = System.Drawing.Color.Transparent
        Me.chkRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRight.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkRight, "chkRight")
        Me.chkRight.Name = "chkRight"
        Me.chkRight.Tag = "DalnoLix.Main.Config.UserGroup.Right"
        Me.chkRight.UseVisualStyleBackColor = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'xAutoLogoutTime
        '
        resources.ApplyResources(Me.xAutoLogoutTime, "xAutoLogoutTime")
        Me.xAutoLogoutTime.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.xAutoLogoutTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.xAutoLogoutTime.Name = "xAutoLogoutTime"
        Me.xAutoLogoutTime.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Name = "Label8"
        '
        'xAutoLogout
        '
        resources.ApplyResources(Me.xAutoLogout, "xAutoLogout")
        Me.xAutoLogout.BackColor = System.Drawing.Color.Transparent
        Me.xAutoLogout.Name = "xAutoLogout"
        Me.xAutoLogout.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkRight)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.xAutoLogout)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.xAutoLogoutTime)
        Me.GroupBox3.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'UCOptionSafe
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "UCOptionSafe"
        CType(Me.xAutoLogoutTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents chkRight As CheckBox
    Friend WithEvents Label7 As Label
    Friend WithEvents xAutoLogoutTime As NumericUpDown
    Friend WithEvents Label8 As Label
    Friend WithEvents xAutoLogout As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
End Class

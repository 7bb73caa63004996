<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOptionNormal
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
        Me.xGroupName = New System.Windows.Forms.GroupBox()
        Me.xShowUserTitle = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.xIsClient = New System.Windows.Forms.RadioButton()
        Me.xIAmServer = New System.Windows.Forms.RadioButton()
        Me.groupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkStart = New System.Windows.Forms.CheckBox()
        Me.xWarehouseCode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xGroupName.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.groupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'xGroupName
        '
        Me.xGroupName.Controls.Add(Me.xWarehouseCode)
        Me.xGroupName.Controls.Add(Me.Label1)
        Me.xGroupName.Controls.Add(Me.xShowUserTitle)
        Me.xGroupName.Controls.Add(Me.txtCompany)
        Me.xGroupName.Controls.Add(Me.Label9)
        Me.xGroupName.Location = New System.Drawing.Point(3, 3)
        Me.xGroupName.Name = "xGroupName"
        Me.xGroupName.Size = New System.Drawing.Size(467, 92)
        Me.xGroupName.TabIndex = 70
        Me.xGroupName.TabStop = False
        '
        'xShowUserTitle
        '
        '
        '
        '
        Me.xShowUserTitle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xShowUserTitle.Location = New System.Drawing.Point(311, 17)
        Me.xShowUserTitle.Name = "xShowUserTitle"
        Me.xShowUserTitle.Size = New System.Drawing.Size(150, 22)
        Me.xShowUserTitle.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xShowUserTitle.TabIndex = 67
        Me.xShowUserTitle.Text = "在主界面显示用户名称"
        '
        'txtCompany
        '
        Me.txtCompany.AcceptsReturn = True
        Me.txtCompany.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompany.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompany.Location = New System.Drawing.Point(91, 18)
        Me.txtCompany.MaxLength = 0
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompany.Size = New System.Drawing.Size(212, 21)
        Me.txtCompany.TabIndex = 65
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(16, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(69, 20)
        Me.Label9.TabIndex = 66
        Me.Label9.Text = "用户名称："
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.xIsClient)
        Me.GroupBox6.Controls.Add(Me.xIAmServer)
        Me.GroupBox6.Location = New System.Drawing.Point(3, 177)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(467, 119)
        Me.GroupBox6.TabIndex = 69
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "本机授权角色"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(106, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(281, 12)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "本机不需要软件狗等授权载体，通过服务端获得授权"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(106, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(269, 12)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "需要在本机通过软件狗或授权文件等载体获得授权"
        '
        'xIsClient
        '
        Me.xIsClient.AutoSize = True
        Me.xIsClient.Location = New System.Drawing.Point(26, 68)
        Me.xIsClient.Name = "xIsClient"
        Me.xIsClient.Size = New System.Drawing.Size(59, 16)
        Me.xIsClient.TabIndex = 17
        Me.xIsClient.Text = "客户端"
        Me.xIsClient.UseVisualStyleBackColor = True
        '
        'xIAmServer
        '
        Me.xIAmServer.AutoSize = True
        Me.xIAmServer.Checked = True
        Me.xIAmServer.Location = New System.Drawing.Point(26, 21)
        Me.xIAmServer.Name = "xIAmServer"
        Me.xIAmServer.Size = New System.Drawing.Size(59, 16)
        Me.xIAmServer.TabIndex = 16
        Me.xIAmServer.TabStop = True
        Me.xIAmServer.Text = "服务端"
        Me.xIAmServer.UseVisualStyleBackColor = True
        '
        'groupBox2
        '
        Me.groupBox2.Controls.Add(Me.chkStart)
        Me.groupBox2.Location = New System.Drawing.Point(3, 110)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Size = New System.Drawing.Size(467, 50)
        Me.groupBox2.TabIndex = 68
        Me.groupBox2.TabStop = False
        Me.groupBox2.Text = "系统设置"
        '
        'chkStart
        '
        Me.chkStart.BackColor = System.Drawing.SystemColors.Control
        Me.chkStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkStart.Location = New System.Drawing.Point(26, 20)
        Me.chkStart.Name = "chkStart"
        Me.chkStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkStart.Size = New System.Drawing.Size(166, 20)
        Me.chkStart.TabIndex = 53
        Me.chkStart.Text = "登录到Windows时自动运行"
        Me.chkStart.UseVisualStyleBackColor = False
        '
        'xWarehouseCode
        '
        Me.xWarehouseCode.AcceptsReturn = True
        Me.xWarehouseCode.BackColor = System.Drawing.SystemColors.Window
        Me.xWarehouseCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.xWarehouseCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.xWarehouseCode.Location = New System.Drawing.Point(91, 54)
        Me.xWarehouseCode.MaxLength = 0
        Me.xWarehouseCode.Name = "xWarehouseCode"
        Me.xWarehouseCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.xWarehouseCode.Size = New System.Drawing.Size(121, 21)
        Me.xWarehouseCode.TabIndex = 68
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(69, 20)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "库区编码："
        '
        'FrmOptionNormal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xGroupName)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.groupBox2)
        Me.Name = "FrmOptionNormal"
        Me.Size = New System.Drawing.Size(476, 303)
        Me.xGroupName.ResumeLayout(False)
        Me.xGroupName.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.groupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xGroupName As System.Windows.Forms.GroupBox
    Public WithEvents txtCompany As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xIsClient As System.Windows.Forms.RadioButton
    Friend WithEvents xIAmServer As System.Windows.Forms.RadioButton
    Friend WithEvents groupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents chkStart As System.Windows.Forms.CheckBox
    Friend WithEvents xShowUserTitle As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents xWarehouseCode As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
End Class

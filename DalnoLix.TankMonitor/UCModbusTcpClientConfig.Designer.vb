<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCModbusTcpClientConfig
    Inherits System.Windows.Forms.UserControl

    'Form 重写 Dispose，以清理组件列表。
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
        Me.xDefault = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xRemotePort = New DevComponents.Editors.IntegerInput()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.xProtocolType = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.xInteval = New DevComponents.Editors.IntegerInput()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.xRemoteIp = New DevComponents.Editors.IpAddressInput()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.xCIUAddress = New DevComponents.Editors.IntegerInput()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        CType(Me.xRemotePort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xInteval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.xRemoteIp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.xCIUAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xDefault
        '
        Me.xDefault.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xDefault.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xDefault.Checked = True
        Me.xDefault.CheckState = System.Windows.Forms.CheckState.Checked
        Me.xDefault.CheckValue = "Y"
        Me.xDefault.Location = New System.Drawing.Point(118, 60)
        Me.xDefault.Name = "xDefault"
        Me.xDefault.Size = New System.Drawing.Size(75, 23)
        Me.xDefault.TabIndex = 4
        Me.xDefault.Text = "默认"
        '
        'xRemotePort
        '
        '
        '
        '
        Me.xRemotePort.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xRemotePort.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRemotePort.Enabled = False
        Me.xRemotePort.Location = New System.Drawing.Point(199, 59)
        Me.xRemotePort.MaxValue = 214748
        Me.xRemotePort.MinValue = 1
        Me.xRemotePort.Name = "xRemotePort"
        Me.xRemotePort.ShowUpDown = True
        Me.xRemotePort.Size = New System.Drawing.Size(75, 21)
        Me.xRemotePort.TabIndex = 3
        Me.xRemotePort.Value = 502
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(25, 60)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(102, 21)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "设备端口:"
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(25, 20)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(102, 21)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "设备IP地址:"
        '
        'xProtocolType
        '
        Me.xProtocolType.DisplayMember = "Text"
        Me.xProtocolType.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.xProtocolType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xProtocolType.FormattingEnabled = True
        Me.xProtocolType.ItemHeight = 15
        Me.xProtocolType.Location = New System.Drawing.Point(118, 16)
        Me.xProtocolType.Name = "xProtocolType"
        Me.xProtocolType.Size = New System.Drawing.Size(179, 21)
        Me.xProtocolType.TabIndex = 3
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Location = New System.Drawing.Point(25, 20)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(91, 21)
        Me.LabelX5.TabIndex = 2
        Me.LabelX5.Text = "通讯协议:"
        '
        'xInteval
        '
        '
        '
        '
        Me.xInteval.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xInteval.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xInteval.Location = New System.Drawing.Point(118, 17)
        Me.xInteval.MaxValue = 214748
        Me.xInteval.MinValue = 100
        Me.xInteval.Name = "xInteval"
        Me.xInteval.ShowUpDown = True
        Me.xInteval.Size = New System.Drawing.Size(60, 21)
        Me.xInteval.TabIndex = 4
        Me.xInteval.Value = 500
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Location = New System.Drawing.Point(21, 20)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(102, 21)
        Me.LabelX6.TabIndex = 1
        Me.LabelX6.Text = "轮询间隔(ms):"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.xProtocolType)
        Me.GroupBox1.Controls.Add(Me.LabelX5)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(451, 43)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.xRemoteIp)
        Me.GroupBox2.Controls.Add(Me.xDefault)
        Me.GroupBox2.Controls.Add(Me.LabelX1)
        Me.GroupBox2.Controls.Add(Me.LabelX2)
        Me.GroupBox2.Controls.Add(Me.xRemotePort)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 43)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(451, 96)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        '
        'xRemoteIp
        '
        Me.xRemoteIp.AutoOverwrite = True
        '
        '
        '
        Me.xRemoteIp.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xRemoteIp.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRemoteIp.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xRemoteIp.ButtonFreeText.Visible = True
        Me.xRemoteIp.Location = New System.Drawing.Point(118, 20)
        Me.xRemoteIp.Name = "xRemoteIp"
        Me.xRemoteIp.Size = New System.Drawing.Size(156, 21)
        Me.xRemoteIp.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xRemoteIp.TabIndex = 5
        Me.xRemoteIp.Value = "192.168.1.1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.xInteval)
        Me.GroupBox3.Controls.Add(Me.LabelX6)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.Location = New System.Drawing.Point(0, 139)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(451, 48)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.xCIUAddress)
        Me.GroupBox4.Controls.Add(Me.LabelX3)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox4.Location = New System.Drawing.Point(0, 187)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(451, 48)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        '
        'xCIUAddress
        '
        '
        '
        '
        Me.xCIUAddress.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xCIUAddress.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xCIUAddress.Location = New System.Drawing.Point(118, 17)
        Me.xCIUAddress.MaxValue = 255
        Me.xCIUAddress.MinValue = 0
        Me.xCIUAddress.Name = "xCIUAddress"
        Me.xCIUAddress.ShowUpDown = True
        Me.xCIUAddress.Size = New System.Drawing.Size(60, 21)
        Me.xCIUAddress.TabIndex = 4
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Location = New System.Drawing.Point(21, 20)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(102, 21)
        Me.LabelX3.TabIndex = 1
        Me.LabelX3.Text = "仪表地址:"
        '
        'UCModbusTcpClientConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "UCModbusTcpClientConfig"
        Me.Size = New System.Drawing.Size(451, 247)
        CType(Me.xRemotePort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xInteval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.xRemoteIp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.xCIUAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xRemotePort As DevComponents.Editors.IntegerInput
    Friend WithEvents xDefault As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xProtocolType As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xInteval As DevComponents.Editors.IntegerInput
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents xRemoteIp As DevComponents.Editors.IpAddressInput
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents xCIUAddress As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCEthernetConfig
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
        Me.xDefault = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xRemotePort = New DevComponents.Editors.IntegerInput()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.xRemoteIP = New DevComponents.DotNetBar.Controls.MaskedTextBoxAdv()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.xProtocolType = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.xInteval = New DevComponents.Editors.IntegerInput()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        CType(Me.xRemotePort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xInteval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'xDefault
        '
        Me.xDefault.BackColor = System.Drawing.Color.Transparent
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
        Me.LabelX2.Location = New System.Drawing.Point(25, 60)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(102, 21)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "设备端口:"
        '
        'xRemoteIP
        '
        '
        '
        '
        Me.xRemoteIP.BackgroundStyle.Class = "TextBoxBorder"
        Me.xRemoteIP.ButtonClear.Visible = True
        Me.xRemoteIP.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludeLiterals
        Me.xRemoteIP.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Default
        Me.xRemoteIP.Location = New System.Drawing.Point(118, 20)
        Me.xRemoteIP.Mask = "990.990.990.990"
        Me.xRemoteIP.Name = "xRemoteIP"
        Me.xRemoteIP.Size = New System.Drawing.Size(179, 21)
        Me.xRemoteIP.TabIndex = 1
        Me.xRemoteIP.Text = ""
        Me.xRemoteIP.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.xRemoteIP.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludeLiterals
        Me.xRemoteIP.WatermarkText = "IP地址"
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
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
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(430, 43)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.xRemoteIP)
        Me.GroupBox2.Controls.Add(Me.xDefault)
        Me.GroupBox2.Controls.Add(Me.LabelX1)
        Me.GroupBox2.Controls.Add(Me.LabelX2)
        Me.GroupBox2.Controls.Add(Me.xRemotePort)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 54)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(430, 96)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.xInteval)
        Me.GroupBox3.Controls.Add(Me.LabelX6)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 157)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(430, 48)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        '
        'UCEthernetConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "UCEthernetConfig"
        Me.Size = New System.Drawing.Size(443, 212)
        CType(Me.xRemotePort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xInteval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xRemoteIP As DevComponents.DotNetBar.Controls.MaskedTextBoxAdv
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

End Class

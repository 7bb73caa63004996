<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCSerialPortConfig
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.xAddress = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xLabProtocol = New System.Windows.Forms.Label()
        Me.xProtocolPatrol1 = New DalnoLix.TankMonitor.UCProtocolPatrol()
        Me.xCommportBackup1 = New DalnoLix.TankMonitor.UCCommportBackup()
        Me.xCommPortConfig1 = New DalnoLix.TankMonitor.UCCommPortConfig()
        Me.GroupBox1.SuspendLayout()
        CType(Me.xAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.xLabProtocol)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.xAddress)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(474, 58)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "设备配置"
        '
        'xAddress
        '
        Me.xAddress.Location = New System.Drawing.Point(136, 25)
        Me.xAddress.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.xAddress.Name = "xAddress"
        Me.xAddress.Size = New System.Drawing.Size(55, 21)
        Me.xAddress.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "CIU地址(十进制)"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 242)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel1.Size = New System.Drawing.Size(480, 64)
        Me.Panel1.TabIndex = 32
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(212, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "通迅协议"
        '
        'xLabProtocol
        '
        Me.xLabProtocol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xLabProtocol.Location = New System.Drawing.Point(285, 23)
        Me.xLabProtocol.Name = "xLabProtocol"
        Me.xLabProtocol.Size = New System.Drawing.Size(148, 20)
        Me.xLabProtocol.TabIndex = 6
        '
        'xProtocolPatrol1
        '
        Me.xProtocolPatrol1.Dock = System.Windows.Forms.DockStyle.Top
        Me.xProtocolPatrol1.Location = New System.Drawing.Point(3, 178)
        Me.xProtocolPatrol1.mHalt = False
        Me.xProtocolPatrol1.mLoaded = False
        Me.xProtocolPatrol1.mSerialPort = Nothing
        Me.xProtocolPatrol1.Name = "xProtocolPatrol1"
        Me.xProtocolPatrol1.Padding = New System.Windows.Forms.Padding(3)
        Me.xProtocolPatrol1.Size = New System.Drawing.Size(480, 64)
        Me.xProtocolPatrol1.TabIndex = 30
        '
        'xCommportBackup1
        '
        Me.xCommportBackup1.Dock = System.Windows.Forms.DockStyle.Top
        Me.xCommportBackup1.Location = New System.Drawing.Point(3, 120)
        Me.xCommportBackup1.mComList = Nothing
        Me.xCommportBackup1.mComRow = Nothing
        Me.xCommportBackup1.mHalt = False
        Me.xCommportBackup1.mLoaded = False
        Me.xCommportBackup1.Name = "xCommportBackup1"
        Me.xCommportBackup1.Padding = New System.Windows.Forms.Padding(3)
        Me.xCommportBackup1.Size = New System.Drawing.Size(480, 58)
        Me.xCommportBackup1.TabIndex = 29
        '
        'xCommPortConfig1
        '
        Me.xCommPortConfig1.Dock = System.Windows.Forms.DockStyle.Top
        Me.xCommPortConfig1.Location = New System.Drawing.Point(3, 3)
        Me.xCommPortConfig1.mHalt = False
        Me.xCommPortConfig1.mLoaded = False
        Me.xCommPortConfig1.mSerialPort = Nothing
        Me.xCommPortConfig1.Name = "xCommPortConfig1"
        Me.xCommPortConfig1.Padding = New System.Windows.Forms.Padding(3)
        Me.xCommPortConfig1.Size = New System.Drawing.Size(480, 117)
        Me.xCommPortConfig1.TabIndex = 28
        '
        'UCSerialPortConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.xProtocolPatrol1)
        Me.Controls.Add(Me.xCommportBackup1)
        Me.Controls.Add(Me.xCommPortConfig1)
        Me.Name = "UCSerialPortConfig"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(486, 309)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.xAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents xAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xProtocolPatrol1 As UCProtocolPatrol
    Friend WithEvents xCommportBackup1 As UCCommportBackup
    Friend WithEvents xCommPortConfig1 As UCCommPortConfig
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents xLabProtocol As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class

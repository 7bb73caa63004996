<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmModbusExportConfig
    Inherits DevComponents.DotNetBar.Office2007Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmModbusExportConfig))
        Me.xPanel2 = New System.Windows.Forms.Panel
        Me.xIntMode1 = New System.Windows.Forms.RadioButton
        Me.xIntMode2 = New System.Windows.Forms.RadioButton
        Me.xNumericUpDownAddress = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.xCheckBoxModbusExport = New System.Windows.Forms.CheckBox
        Me.xBar = New DevComponents.DotNetBar.Bar
        Me.xCommConfig = New DevComponents.DotNetBar.ButtonItem
        Me.xButtonModuleConfig = New DevComponents.DotNetBar.ButtonItem
        Me.xOK = New DevComponents.DotNetBar.ButtonItem
        Me.xClose = New DevComponents.DotNetBar.ButtonItem
        Me.xPanel2.SuspendLayout()
        CType(Me.xNumericUpDownAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xPanel2
        '
        Me.xPanel2.Controls.Add(Me.xIntMode1)
        Me.xPanel2.Controls.Add(Me.xIntMode2)
        Me.xPanel2.Controls.Add(Me.xNumericUpDownAddress)
        Me.xPanel2.Controls.Add(Me.Label6)
        Me.xPanel2.Controls.Add(Me.xCheckBoxModbusExport)
        Me.xPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xPanel2.Location = New System.Drawing.Point(0, 0)
        Me.xPanel2.Name = "xPanel2"
        Me.xPanel2.Size = New System.Drawing.Size(595, 230)
        Me.xPanel2.TabIndex = 6
        '
        'xIntMode1
        '
        Me.xIntMode1.AutoSize = True
        Me.xIntMode1.Location = New System.Drawing.Point(74, 66)
        Me.xIntMode1.Name = "xIntMode1"
        Me.xIntMode1.Size = New System.Drawing.Size(233, 16)
        Me.xIntMode1.TabIndex = 7
        Me.xIntMode1.Text = "整形传输模式1  (需要配置小数位精度)"
        Me.xIntMode1.UseVisualStyleBackColor = True
        '
        'xIntMode2
        '
        Me.xIntMode2.AutoSize = True
        Me.xIntMode2.Location = New System.Drawing.Point(74, 103)
        Me.xIntMode2.Name = "xIntMode2"
        Me.xIntMode2.Size = New System.Drawing.Size(257, 16)
        Me.xIntMode2.TabIndex = 6
        Me.xIntMode2.Text = "整形传输模式2  (需要配置最大值和最小值)"
        Me.xIntMode2.UseVisualStyleBackColor = True
        '
        'xNumericUpDownAddress
        '
        Me.xNumericUpDownAddress.Location = New System.Drawing.Point(279, 18)
        Me.xNumericUpDownAddress.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.xNumericUpDownAddress.Name = "xNumericUpDownAddress"
        Me.xNumericUpDownAddress.Size = New System.Drawing.Size(59, 21)
        Me.xNumericUpDownAddress.TabIndex = 2
        Me.xNumericUpDownAddress.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(186, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 12)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "地址(十进制)："
        '
        'xCheckBoxModbusExport
        '
        Me.xCheckBoxModbusExport.AutoSize = True
        Me.xCheckBoxModbusExport.Location = New System.Drawing.Point(41, 20)
        Me.xCheckBoxModbusExport.Name = "xCheckBoxModbusExport"
        Me.xCheckBoxModbusExport.Size = New System.Drawing.Size(108, 16)
        Me.xCheckBoxModbusExport.TabIndex = 0
        Me.xCheckBoxModbusExport.Text = "启用Modbus输出"
        Me.xCheckBoxModbusExport.UseVisualStyleBackColor = True
        '
        'xBar
        '
        Me.xBar.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.xBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.xBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xCommConfig, Me.xButtonModuleConfig, Me.xOK, Me.xClose})
        Me.xBar.Location = New System.Drawing.Point(0, 157)
        Me.xBar.Name = "xBar"
        Me.xBar.Size = New System.Drawing.Size(595, 73)
        Me.xBar.Stretch = True
        Me.xBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.xBar.TabIndex = 10
        Me.xBar.TabStop = False
        Me.xBar.Text = "Bar1"
        '
        'xCommConfig
        '
        Me.xCommConfig.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xCommConfig.Image = My.Resources.Resources.ConfigB_32_32
        Me.xCommConfig.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.xCommConfig.ImagePaddingHorizontal = 8
        Me.xCommConfig.Name = "xCommConfig"
        Me.xCommConfig.Tag = "DalnoLix.TankMonitorFacade.Config.Modbus.Comm"
        Me.xCommConfig.Text = "串口通讯配置"
        '
        'xButtonModuleConfig
        '
        Me.xButtonModuleConfig.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xButtonModuleConfig.Image = My.Resources.Resources.ConfigB_32_32
        Me.xButtonModuleConfig.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.xButtonModuleConfig.ImagePaddingHorizontal = 8
        Me.xButtonModuleConfig.Name = "xButtonModuleConfig"
        Me.xButtonModuleConfig.Tag = "DalnoLix.TankMonitorFacade.Config.Modbus.Config"
        Me.xButtonModuleConfig.Text = "Modbus 地址表"
        '
        'xOK
        '
        Me.xOK.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xOK.Image = My.Resources.Resources.rSave_32
        Me.xOK.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.xOK.ImagePaddingHorizontal = 8
        Me.xOK.Name = "xOK"
        Me.xOK.Tag = "DalnoLix.TankMonitorFacade.Config.Modbus.Save"
        Me.xOK.Text = "保存(&S)"
        '
        'xClose
        '
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.Image = My.Resources.Resources.rExit32_32
        Me.xClose.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.xClose.ImagePaddingHorizontal = 8
        Me.xClose.Name = "xClose"
        Me.xClose.Text = "退出(&C)"
        '
        'FrmModbusExportConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(595, 230)
        Me.Controls.Add(Me.xBar)
        Me.Controls.Add(Me.xPanel2)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmModbusExportConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modbus 输出配置"
        Me.xPanel2.ResumeLayout(False)
        Me.xPanel2.PerformLayout()
        CType(Me.xNumericUpDownAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xPanel2 As System.Windows.Forms.Panel
    Friend WithEvents xIntMode2 As System.Windows.Forms.RadioButton
    Friend WithEvents xNumericUpDownAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents xCheckBoxModbusExport As System.Windows.Forms.CheckBox
    Friend WithEvents xIntMode1 As System.Windows.Forms.RadioButton
    Friend WithEvents xBar As DevComponents.DotNetBar.Bar
    Friend WithEvents xCommConfig As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xButtonModuleConfig As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xOK As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonItem
End Class

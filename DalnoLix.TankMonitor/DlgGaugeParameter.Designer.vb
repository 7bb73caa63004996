<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgGaugeParameter
    Inherits DalnoLix.MaxFormBase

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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.xButtonOk = New System.Windows.Forms.Button()
        Me.xButtonApply = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xAddress = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.xEnrafCommandConfig = New DalnoLix.TankMonitor.UCEnrafCommandConfig()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.xEnrafHourCommandConfig = New DalnoLix.TankMonitor.UCEnrafHourCommandConfig()
        Me.TabPageServo = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.xDensityServo = New System.Windows.Forms.CheckBox()
        Me.xDensityWater = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.xP2AsAirPressure = New System.Windows.Forms.CheckBox()
        Me.xP3 = New System.Windows.Forms.CheckBox()
        Me.xP2 = New System.Windows.Forms.CheckBox()
        Me.xP1 = New System.Windows.Forms.CheckBox()
        Me.xConfig = New DevComponents.DotNetBar.ButtonX()
        Me.xAutoPressureToDensity = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.xMultiTem = New System.Windows.Forms.RadioButton()
        Me.xSingleTem = New System.Windows.Forms.RadioButton()
        Me.xNoTem = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.xHIMSDensityOn = New System.Windows.Forms.CheckBox()
        Me.xComm = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx3 = New DevComponents.DotNetBar.PanelEx()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPageServo.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        Me.PanelEx2.SuspendLayout()
        Me.PanelEx3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.xButtonOk, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.xButtonApply, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(420, 7)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(247, 47)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'xButtonOk
        '
        Me.xButtonOk.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.xButtonOk.Location = New System.Drawing.Point(86, 4)
        Me.xButtonOk.Name = "xButtonOk"
        Me.xButtonOk.Size = New System.Drawing.Size(74, 38)
        Me.xButtonOk.TabIndex = 2
        Me.xButtonOk.Text = "确定"
        '
        'xButtonApply
        '
        Me.xButtonApply.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.xButtonApply.Location = New System.Drawing.Point(4, 4)
        Me.xButtonApply.Name = "xButtonApply"
        Me.xButtonApply.Size = New System.Drawing.Size(74, 38)
        Me.xButtonApply.TabIndex = 0
        Me.xButtonApply.Text = "应用"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(168, 4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(74, 38)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "取消"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(243, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "仪表地址："
        '
        'xAddress
        '
        Me.xAddress.Location = New System.Drawing.Point(314, 11)
        Me.xAddress.Name = "xAddress"
        Me.xAddress.ReadOnly = True
        Me.xAddress.Size = New System.Drawing.Size(100, 21)
        Me.xAddress.TabIndex = 2
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPageServo)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(670, 406)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.xEnrafCommandConfig)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(662, 380)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Text = "实时轮循命令设置"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'xEnrafCommandConfig
        '
        Me.xEnrafCommandConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xEnrafCommandConfig.Location = New System.Drawing.Point(3, 3)
        Me.xEnrafCommandConfig.mHalt = False
        Me.xEnrafCommandConfig.mLoaded = False
        Me.xEnrafCommandConfig.Name = "xEnrafCommandConfig"
        Me.xEnrafCommandConfig.Size = New System.Drawing.Size(656, 374)
        Me.xEnrafCommandConfig.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.xEnrafHourCommandConfig)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(648, 373)
        Me.TabPage3.TabIndex = 5
        Me.TabPage3.Text = "小时轮循命令设置"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'xEnrafHourCommandConfig
        '
        Me.xEnrafHourCommandConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xEnrafHourCommandConfig.Location = New System.Drawing.Point(3, 3)
        Me.xEnrafHourCommandConfig.mHalt = False
        Me.xEnrafHourCommandConfig.mLoaded = False
        Me.xEnrafHourCommandConfig.Name = "xEnrafHourCommandConfig"
        Me.xEnrafHourCommandConfig.Size = New System.Drawing.Size(642, 367)
        Me.xEnrafHourCommandConfig.TabIndex = 0
        '
        'TabPageServo
        '
        Me.TabPageServo.Controls.Add(Me.GroupBox4)
        Me.TabPageServo.Location = New System.Drawing.Point(4, 22)
        Me.TabPageServo.Name = "TabPageServo"
        Me.TabPageServo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageServo.Size = New System.Drawing.Size(648, 373)
        Me.TabPageServo.TabIndex = 3
        Me.TabPageServo.Text = "伺服液位计"
        Me.TabPageServo.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.xDensityServo)
        Me.GroupBox4.Controls.Add(Me.xDensityWater)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 9)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(548, 160)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "伺服液位计功能配置"
        '
        'xDensityServo
        '
        Me.xDensityServo.AutoSize = True
        Me.xDensityServo.Location = New System.Drawing.Point(28, 32)
        Me.xDensityServo.Name = "xDensityServo"
        Me.xDensityServo.Size = New System.Drawing.Size(132, 16)
        Me.xDensityServo.TabIndex = 7
        Me.xDensityServo.Text = "含伺服密度测量功能"
        Me.xDensityServo.UseVisualStyleBackColor = True
        '
        'xDensityWater
        '
        Me.xDensityWater.AutoSize = True
        Me.xDensityWater.Location = New System.Drawing.Point(28, 63)
        Me.xDensityWater.Name = "xDensityWater"
        Me.xDensityWater.Size = New System.Drawing.Size(84, 16)
        Me.xDensityWater.TabIndex = 8
        Me.xDensityWater.Text = "含测水功能"
        Me.xDensityWater.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(648, 373)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "附加设备"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.xP2AsAirPressure)
        Me.GroupBox3.Controls.Add(Me.xP3)
        Me.GroupBox3.Controls.Add(Me.xP2)
        Me.GroupBox3.Controls.Add(Me.xP1)
        Me.GroupBox3.Controls.Add(Me.xConfig)
        Me.GroupBox3.Controls.Add(Me.xAutoPressureToDensity)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 149)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(581, 88)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "压力测量设备"
        '
        'xP2AsAirPressure
        '
        Me.xP2AsAirPressure.AutoSize = True
        Me.xP2AsAirPressure.Location = New System.Drawing.Point(220, 56)
        Me.xP2AsAirPressure.Name = "xP2AsAirPressure"
        Me.xP2AsAirPressure.Size = New System.Drawing.Size(132, 16)
        Me.xP2AsAirPressure.TabIndex = 9
        Me.xP2AsAirPressure.Text = "P2值作为大气压使用"
        Me.xP2AsAirPressure.UseVisualStyleBackColor = True
        '
        'xP3
        '
        Me.xP3.AutoSize = True
        Me.xP3.Location = New System.Drawing.Point(220, 25)
        Me.xP3.Name = "xP3"
        Me.xP3.Size = New System.Drawing.Size(108, 16)
        Me.xP3.TabIndex = 8
        Me.xP3.Text = "P3（气相压力）"
        Me.xP3.UseVisualStyleBackColor = True
        '
        'xP2
        '
        Me.xP2.AutoSize = True
        Me.xP2.Location = New System.Drawing.Point(146, 25)
        Me.xP2.Name = "xP2"
        Me.xP2.Size = New System.Drawing.Size(36, 16)
        Me.xP2.TabIndex = 7
        Me.xP2.Text = "P2"
        Me.xP2.UseVisualStyleBackColor = True
        '
        'xP1
        '
        Me.xP1.AutoSize = True
        Me.xP1.Location = New System.Drawing.Point(15, 25)
        Me.xP1.Name = "xP1"
        Me.xP1.Size = New System.Drawing.Size(96, 16)
        Me.xP1.TabIndex = 6
        Me.xP1.Text = "P1(罐底压力)"
        Me.xP1.UseVisualStyleBackColor = True
        '
        'xConfig
        '
        Me.xConfig.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xConfig.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xConfig.Enabled = False
        Me.xConfig.Location = New System.Drawing.Point(131, 48)
        Me.xConfig.Name = "xConfig"
        Me.xConfig.Size = New System.Drawing.Size(75, 30)
        Me.xConfig.TabIndex = 5
        Me.xConfig.Text = "参数配置"
        '
        'xAutoPressureToDensity
        '
        Me.xAutoPressureToDensity.AutoSize = True
        Me.xAutoPressureToDensity.Location = New System.Drawing.Point(15, 56)
        Me.xAutoPressureToDensity.Name = "xAutoPressureToDensity"
        Me.xAutoPressureToDensity.Size = New System.Drawing.Size(108, 16)
        Me.xAutoPressureToDensity.TabIndex = 4
        Me.xAutoPressureToDensity.Text = "P1压力计算密度"
        Me.xAutoPressureToDensity.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.xMultiTem)
        Me.GroupBox2.Controls.Add(Me.xSingleTem)
        Me.GroupBox2.Controls.Add(Me.xNoTem)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 85)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(580, 48)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "温度测量设备"
        '
        'xMultiTem
        '
        Me.xMultiTem.AutoSize = True
        Me.xMultiTem.Location = New System.Drawing.Point(287, 21)
        Me.xMultiTem.Name = "xMultiTem"
        Me.xMultiTem.Size = New System.Drawing.Size(71, 16)
        Me.xMultiTem.TabIndex = 2
        Me.xMultiTem.Text = "多点温度"
        Me.xMultiTem.UseVisualStyleBackColor = True
        '
        'xSingleTem
        '
        Me.xSingleTem.AutoSize = True
        Me.xSingleTem.Checked = True
        Me.xSingleTem.Location = New System.Drawing.Point(159, 21)
        Me.xSingleTem.Name = "xSingleTem"
        Me.xSingleTem.Size = New System.Drawing.Size(71, 16)
        Me.xSingleTem.TabIndex = 1
        Me.xSingleTem.TabStop = True
        Me.xSingleTem.Text = "单点温度"
        Me.xSingleTem.UseVisualStyleBackColor = True
        '
        'xNoTem
        '
        Me.xNoTem.AutoSize = True
        Me.xNoTem.Location = New System.Drawing.Point(31, 21)
        Me.xNoTem.Name = "xNoTem"
        Me.xNoTem.Size = New System.Drawing.Size(71, 16)
        Me.xNoTem.TabIndex = 0
        Me.xNoTem.Text = "无温度计"
        Me.xNoTem.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.xHIMSDensityOn)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(580, 54)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "密度测量设备"
        '
        'xHIMSDensityOn
        '
        Me.xHIMSDensityOn.AutoSize = True
        Me.xHIMSDensityOn.Location = New System.Drawing.Point(34, 24)
        Me.xHIMSDensityOn.Name = "xHIMSDensityOn"
        Me.xHIMSDensityOn.Size = New System.Drawing.Size(84, 16)
        Me.xHIMSDensityOn.TabIndex = 5
        Me.xHIMSDensityOn.Text = "HIMS密度计"
        Me.xHIMSDensityOn.UseVisualStyleBackColor = True
        '
        'xComm
        '
        Me.xComm.Location = New System.Drawing.Point(90, 11)
        Me.xComm.Name = "xComm"
        Me.xComm.ReadOnly = True
        Me.xComm.Size = New System.Drawing.Size(100, 21)
        Me.xComm.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "通讯口："
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx1.Controls.Add(Me.Label2)
        Me.PanelEx1.Controls.Add(Me.xComm)
        Me.PanelEx1.Controls.Add(Me.Label1)
        Me.PanelEx1.Controls.Add(Me.xAddress)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(670, 43)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 6
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx2.Controls.Add(Me.TabControl1)
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx2.Location = New System.Drawing.Point(0, 43)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(670, 406)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 7
        '
        'PanelEx3
        '
        Me.PanelEx3.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx3.Controls.Add(Me.TableLayoutPanel1)
        Me.PanelEx3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelEx3.Location = New System.Drawing.Point(0, 449)
        Me.PanelEx3.Name = "PanelEx3"
        Me.PanelEx3.Size = New System.Drawing.Size(670, 57)
        Me.PanelEx3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx3.Style.GradientAngle = 90
        Me.PanelEx3.TabIndex = 8
        '
        'DlgGaugeParameter
        '
        Me.AcceptButton = Me.xButtonApply
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(670, 506)
        Me.Controls.Add(Me.PanelEx2)
        Me.Controls.Add(Me.PanelEx3)
        Me.Controls.Add(Me.PanelEx1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgGaugeParameter"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "仪表设定"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPageServo.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        Me.PanelEx2.ResumeLayout(False)
        Me.PanelEx3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents xButtonApply As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xAddress As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents xButtonOk As System.Windows.Forms.Button
    Friend WithEvents xComm As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents xMultiTem As System.Windows.Forms.RadioButton
    Friend WithEvents xSingleTem As System.Windows.Forms.RadioButton
    Friend WithEvents xNoTem As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents xAutoPressureToDensity As System.Windows.Forms.CheckBox
    Friend WithEvents xConfig As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xHIMSDensityOn As System.Windows.Forms.CheckBox
    Friend WithEvents xP1 As System.Windows.Forms.CheckBox
    Friend WithEvents xP3 As System.Windows.Forms.CheckBox
    Friend WithEvents xP2 As System.Windows.Forms.CheckBox
    Friend WithEvents xP2AsAirPressure As System.Windows.Forms.CheckBox
    Friend WithEvents TabPageServo As System.Windows.Forms.TabPage
    Friend WithEvents xDensityServo As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents xDensityWater As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents xEnrafCommandConfig As DalnoLix.TankMonitor.UCEnrafCommandConfig
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents xEnrafHourCommandConfig As DalnoLix.TankMonitor.UCEnrafHourCommandConfig
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx3 As DevComponents.DotNetBar.PanelEx

End Class

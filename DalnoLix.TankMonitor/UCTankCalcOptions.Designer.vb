<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCTankCalcOptions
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.xPanelShellRevise = New System.Windows.Forms.Panel()
        Me.xIsHeatInsulation = New System.Windows.Forms.RadioButton()
        Me.xNotHeatInsulation = New System.Windows.Forms.RadioButton()
        Me.xPanelNotHeatInsulation = New System.Windows.Forms.Panel()
        Me.xShellTem = New System.Windows.Forms.NumericUpDown()
        Me.xShellTemLabel = New System.Windows.Forms.Label()
        Me.xUseAmbientTem = New System.Windows.Forms.RadioButton()
        Me.xUseShellTem = New System.Windows.Forms.RadioButton()
        Me.xTankShellRevise = New System.Windows.Forms.MaskedTextBox()
        Me.xCalTankShell = New System.Windows.Forms.CheckBox()
        Me.xTankShellReviseLabel = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.xCalcVapour = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.xHaveWater = New System.Windows.Forms.CheckBox()
        Me.xImpurityRate = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.xPanelShellRevise.SuspendLayout()
        Me.xPanelNotHeatInsulation.SuspendLayout()
        CType(Me.xShellTem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.xImpurityRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.xPanelShellRevise)
        Me.GroupBox2.Controls.Add(Me.xTankShellRevise)
        Me.GroupBox2.Controls.Add(Me.xCalTankShell)
        Me.GroupBox2.Controls.Add(Me.xTankShellReviseLabel)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(378, 95)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "罐壁参数"
        '
        'xPanelShellRevise
        '
        Me.xPanelShellRevise.Controls.Add(Me.xIsHeatInsulation)
        Me.xPanelShellRevise.Controls.Add(Me.xNotHeatInsulation)
        Me.xPanelShellRevise.Controls.Add(Me.xPanelNotHeatInsulation)
        Me.xPanelShellRevise.Enabled = False
        Me.xPanelShellRevise.Location = New System.Drawing.Point(11, 40)
        Me.xPanelShellRevise.Name = "xPanelShellRevise"
        Me.xPanelShellRevise.Size = New System.Drawing.Size(363, 51)
        Me.xPanelShellRevise.TabIndex = 4
        '
        'xIsHeatInsulation
        '
        Me.xIsHeatInsulation.AutoSize = True
        Me.xIsHeatInsulation.Checked = True
        Me.xIsHeatInsulation.Location = New System.Drawing.Point(14, 4)
        Me.xIsHeatInsulation.Name = "xIsHeatInsulation"
        Me.xIsHeatInsulation.Size = New System.Drawing.Size(143, 16)
        Me.xIsHeatInsulation.TabIndex = 18
        Me.xIsHeatInsulation.TabStop = True
        Me.xIsHeatInsulation.Text = "保温罐(或空尺计量法)"
        Me.xIsHeatInsulation.UseVisualStyleBackColor = True
        '
        'xNotHeatInsulation
        '
        Me.xNotHeatInsulation.AutoSize = True
        Me.xNotHeatInsulation.Location = New System.Drawing.Point(180, 4)
        Me.xNotHeatInsulation.Name = "xNotHeatInsulation"
        Me.xNotHeatInsulation.Size = New System.Drawing.Size(155, 16)
        Me.xNotHeatInsulation.TabIndex = 17
        Me.xNotHeatInsulation.Text = "非保温罐(或实尺计量法)"
        Me.xNotHeatInsulation.UseVisualStyleBackColor = True
        '
        'xPanelNotHeatInsulation
        '
        Me.xPanelNotHeatInsulation.Controls.Add(Me.xShellTem)
        Me.xPanelNotHeatInsulation.Controls.Add(Me.xShellTemLabel)
        Me.xPanelNotHeatInsulation.Controls.Add(Me.xUseAmbientTem)
        Me.xPanelNotHeatInsulation.Controls.Add(Me.xUseShellTem)
        Me.xPanelNotHeatInsulation.Enabled = False
        Me.xPanelNotHeatInsulation.Location = New System.Drawing.Point(21, 22)
        Me.xPanelNotHeatInsulation.Name = "xPanelNotHeatInsulation"
        Me.xPanelNotHeatInsulation.Size = New System.Drawing.Size(339, 27)
        Me.xPanelNotHeatInsulation.TabIndex = 16
        '
        'xShellTem
        '
        Me.xShellTem.DecimalPlaces = 2
        Me.xShellTem.Location = New System.Drawing.Point(266, 4)
        Me.xShellTem.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.xShellTem.Name = "xShellTem"
        Me.xShellTem.Size = New System.Drawing.Size(70, 21)
        Me.xShellTem.TabIndex = 15
        Me.xShellTem.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'xShellTemLabel
        '
        Me.xShellTemLabel.AutoSize = True
        Me.xShellTemLabel.Enabled = False
        Me.xShellTemLabel.Location = New System.Drawing.Point(206, 6)
        Me.xShellTemLabel.Name = "xShellTemLabel"
        Me.xShellTemLabel.Size = New System.Drawing.Size(53, 12)
        Me.xShellTemLabel.TabIndex = 11
        Me.xShellTemLabel.Text = "罐壁温度"
        '
        'xUseAmbientTem
        '
        Me.xUseAmbientTem.AutoSize = True
        Me.xUseAmbientTem.Checked = True
        Me.xUseAmbientTem.Location = New System.Drawing.Point(6, 4)
        Me.xUseAmbientTem.Name = "xUseAmbientTem"
        Me.xUseAmbientTem.Size = New System.Drawing.Size(95, 16)
        Me.xUseAmbientTem.TabIndex = 14
        Me.xUseAmbientTem.TabStop = True
        Me.xUseAmbientTem.Text = "使用环境温度"
        Me.xUseAmbientTem.UseVisualStyleBackColor = True
        '
        'xUseShellTem
        '
        Me.xUseShellTem.AutoSize = True
        Me.xUseShellTem.Location = New System.Drawing.Point(105, 4)
        Me.xUseShellTem.Name = "xUseShellTem"
        Me.xUseShellTem.Size = New System.Drawing.Size(95, 16)
        Me.xUseShellTem.TabIndex = 13
        Me.xUseShellTem.Text = "使用罐壁温度"
        Me.xUseShellTem.UseVisualStyleBackColor = True
        '
        'xTankShellRevise
        '
        Me.xTankShellRevise.Enabled = False
        Me.xTankShellRevise.Location = New System.Drawing.Point(203, 20)
        Me.xTankShellRevise.Mask = "0.999999"
        Me.xTankShellRevise.Name = "xTankShellRevise"
        Me.xTankShellRevise.Size = New System.Drawing.Size(71, 21)
        Me.xTankShellRevise.TabIndex = 3
        '
        'xCalTankShell
        '
        Me.xCalTankShell.AutoSize = True
        Me.xCalTankShell.Location = New System.Drawing.Point(18, 22)
        Me.xCalTankShell.Name = "xCalTankShell"
        Me.xCalTankShell.Size = New System.Drawing.Size(96, 16)
        Me.xCalTankShell.TabIndex = 2
        Me.xCalTankShell.Text = "是否罐壁校正"
        Me.xCalTankShell.UseVisualStyleBackColor = True
        '
        'xTankShellReviseLabel
        '
        Me.xTankShellReviseLabel.AutoSize = True
        Me.xTankShellReviseLabel.Enabled = False
        Me.xTankShellReviseLabel.Location = New System.Drawing.Point(122, 24)
        Me.xTankShellReviseLabel.Name = "xTankShellReviseLabel"
        Me.xTankShellReviseLabel.Size = New System.Drawing.Size(65, 12)
        Me.xTankShellReviseLabel.TabIndex = 0
        Me.xTankShellReviseLabel.Text = "热膨胀系数"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.xCalcVapour)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 104)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(378, 43)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "气相参数"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(154, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(167, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "气相/液相比参数参考罐内产品"
        '
        'xCalcVapour
        '
        Me.xCalcVapour.AutoSize = True
        Me.xCalcVapour.Location = New System.Drawing.Point(18, 22)
        Me.xCalcVapour.Name = "xCalcVapour"
        Me.xCalcVapour.Size = New System.Drawing.Size(96, 16)
        Me.xCalcVapour.TabIndex = 2
        Me.xCalcVapour.Text = "是否气相校正"
        Me.xCalcVapour.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.xHaveWater)
        Me.GroupBox4.Location = New System.Drawing.Point(4, 154)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(378, 43)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "水参数"
        '
        'xHaveWater
        '
        Me.xHaveWater.AutoSize = True
        Me.xHaveWater.Checked = True
        Me.xHaveWater.CheckState = System.Windows.Forms.CheckState.Checked
        Me.xHaveWater.Location = New System.Drawing.Point(19, 22)
        Me.xHaveWater.Name = "xHaveWater"
        Me.xHaveWater.Size = New System.Drawing.Size(186, 16)
        Me.xHaveWater.TabIndex = 25
        Me.xHaveWater.Text = "当前产品含水,需要计算水体积"
        Me.xHaveWater.UseVisualStyleBackColor = True
        '
        'xImpurityRate
        '
        Me.xImpurityRate.DecimalPlaces = 2
        Me.xImpurityRate.Location = New System.Drawing.Point(139, 201)
        Me.xImpurityRate.Name = "xImpurityRate"
        Me.xImpurityRate.Size = New System.Drawing.Size(70, 21)
        Me.xImpurityRate.TabIndex = 31
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 205)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 12)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "杂质/水含率(%):"
        '
        'UCTankCalcOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xImpurityRate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "UCTankCalcOptions"
        Me.Size = New System.Drawing.Size(388, 225)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.xPanelShellRevise.ResumeLayout(False)
        Me.xPanelShellRevise.PerformLayout()
        Me.xPanelNotHeatInsulation.ResumeLayout(False)
        Me.xPanelNotHeatInsulation.PerformLayout()
        CType(Me.xShellTem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.xImpurityRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents xTankShellReviseLabel As System.Windows.Forms.Label
    Friend WithEvents xTankShellRevise As System.Windows.Forms.MaskedTextBox
    Friend WithEvents xCalTankShell As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents xCalcVapour As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents xHaveWater As System.Windows.Forms.CheckBox
    Friend WithEvents xImpurityRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xPanelShellRevise As System.Windows.Forms.Panel
    Friend WithEvents xUseAmbientTem As System.Windows.Forms.RadioButton
    Friend WithEvents xUseShellTem As System.Windows.Forms.RadioButton
    Friend WithEvents xShellTemLabel As System.Windows.Forms.Label
    Friend WithEvents xPanelNotHeatInsulation As System.Windows.Forms.Panel
    Friend WithEvents xIsHeatInsulation As System.Windows.Forms.RadioButton
    Friend WithEvents xNotHeatInsulation As System.Windows.Forms.RadioButton
    Friend WithEvents xShellTem As System.Windows.Forms.NumericUpDown

End Class

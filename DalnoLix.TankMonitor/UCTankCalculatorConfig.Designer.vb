<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCTankCalculatorConfig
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
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.xComboBoxProduct = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.xPanelFlow = New System.Windows.Forms.FlowLayoutPanel
        Me.xChemical = New DalnoLix.TankMonitor.UCChemicalCalculatorConfig
        Me.xLPG = New DalnoLix.TankMonitor.UCLPGCalculatorConfig
        Me.xOil = New DalnoLix.TankMonitor.UCOilCalculatorConfig
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.xMixConfig = New System.Windows.Forms.Button
        Me.xEnableMixDensity = New System.Windows.Forms.CheckBox
        Me.xPitch = New DalnoLix.TankMonitor.UCPitchCalculatorConfig
        Me.Panel2.SuspendLayout()
        Me.xPanelFlow.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.xComboBoxProduct)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(434, 32)
        Me.Panel2.TabIndex = 24
        '
        'xComboBoxProduct
        '
        Me.xComboBoxProduct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xComboBoxProduct.FormattingEnabled = True
        Me.xComboBoxProduct.Location = New System.Drawing.Point(57, 5)
        Me.xComboBoxProduct.Name = "xComboBoxProduct"
        Me.xComboBoxProduct.Size = New System.Drawing.Size(171, 20)
        Me.xComboBoxProduct.TabIndex = 22
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "品名："
        '
        'xPanelFlow
        '
        Me.xPanelFlow.Controls.Add(Me.xChemical)
        Me.xPanelFlow.Controls.Add(Me.xLPG)
        Me.xPanelFlow.Controls.Add(Me.xOil)
        Me.xPanelFlow.Controls.Add(Me.Panel1)
        Me.xPanelFlow.Controls.Add(Me.xPitch)
        Me.xPanelFlow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xPanelFlow.Location = New System.Drawing.Point(0, 32)
        Me.xPanelFlow.Name = "xPanelFlow"
        Me.xPanelFlow.Size = New System.Drawing.Size(434, 550)
        Me.xPanelFlow.TabIndex = 23
        '
        'xChemical
        '
        Me.xChemical.Location = New System.Drawing.Point(3, 3)
        Me.xChemical.mLoaded = False
        Me.xChemical.mTankGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xChemical.Name = "xChemical"
        Me.xChemical.Size = New System.Drawing.Size(414, 168)
        Me.xChemical.TabIndex = 0
        Me.xChemical.Visible = False
        '
        'xLPG
        '
        Me.xLPG.Location = New System.Drawing.Point(3, 177)
        Me.xLPG.mLoaded = False
        Me.xLPG.mTankGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xLPG.Name = "xLPG"
        Me.xLPG.Size = New System.Drawing.Size(398, 74)
        Me.xLPG.TabIndex = 1
        Me.xLPG.Visible = False
        '
        'xOil
        '
        Me.xOil.Location = New System.Drawing.Point(3, 257)
        Me.xOil.mLoaded = False
        Me.xOil.mTankGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xOil.Name = "xOil"
        Me.xOil.Size = New System.Drawing.Size(414, 134)
        Me.xOil.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.xMixConfig)
        Me.Panel1.Controls.Add(Me.xEnableMixDensity)
        Me.Panel1.Location = New System.Drawing.Point(3, 397)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(414, 44)
        Me.Panel1.TabIndex = 3
        '
        'xMixConfig
        '
        Me.xMixConfig.Location = New System.Drawing.Point(253, 5)
        Me.xMixConfig.Name = "xMixConfig"
        Me.xMixConfig.Size = New System.Drawing.Size(128, 26)
        Me.xMixConfig.TabIndex = 1
        Me.xMixConfig.Text = "混合密度测量设置"
        Me.xMixConfig.UseVisualStyleBackColor = True
        '
        'xEnableMixDensity
        '
        Me.xEnableMixDensity.AutoSize = True
        Me.xEnableMixDensity.Location = New System.Drawing.Point(20, 11)
        Me.xEnableMixDensity.Name = "xEnableMixDensity"
        Me.xEnableMixDensity.Size = New System.Drawing.Size(96, 16)
        Me.xEnableMixDensity.TabIndex = 0
        Me.xEnableMixDensity.Text = "启用混合密度"
        Me.xEnableMixDensity.UseVisualStyleBackColor = True
        '
        'xPitch
        '
        Me.xPitch.Location = New System.Drawing.Point(3, 447)
        Me.xPitch.mLoaded = False
        Me.xPitch.mTankGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xPitch.Name = "xPitch"
        Me.xPitch.Size = New System.Drawing.Size(362, 74)
        Me.xPitch.TabIndex = 24
        '
        'UCTankCalculatorConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xPanelFlow)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "UCTankCalculatorConfig"
        Me.Size = New System.Drawing.Size(434, 582)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.xPanelFlow.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xComboBoxProduct As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xPanelFlow As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents xChemical As DalnoLix.TankMonitor.UCChemicalCalculatorConfig
    Friend WithEvents xLPG As DalnoLix.TankMonitor.UCLPGCalculatorConfig
    Friend WithEvents xOil As DalnoLix.TankMonitor.UCOilCalculatorConfig
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents xEnableMixDensity As System.Windows.Forms.CheckBox
    Friend WithEvents xMixConfig As System.Windows.Forms.Button
    Friend WithEvents xPitch As DalnoLix.TankMonitor.UCPitchCalculatorConfig
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

End Class

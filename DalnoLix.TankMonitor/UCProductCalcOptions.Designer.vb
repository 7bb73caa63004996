<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class UCProductCalcOptions
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.xMixConfig = New System.Windows.Forms.Button()
        Me.xEnableMixDensity = New System.Windows.Forms.CheckBox()
        Me.xTreeProduct = New DevComponents.DotNetBar.Controls.ComboTree()
        Me.xPanelTopSelectProduct = New System.Windows.Forms.Panel()
        Me.xFromOtherDensity = New System.Windows.Forms.CheckBox()
        Me.xFromMixDensity = New System.Windows.Forms.CheckBox()
        Me.xFromServo = New System.Windows.Forms.CheckBox()
        Me.xFromHims = New System.Windows.Forms.CheckBox()
        Me.xPanelFlow = New System.Windows.Forms.Panel()
        Me.xGroupObsDensitySelect = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xGroupMixDensity = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xChemical = New DalnoLix.TankMonitor.UCChemicalCalculatorConfig()
        Me.xLPG = New DalnoLix.TankMonitor.UCLPGCalculatorConfig()
        Me.xPitch = New DalnoLix.TankMonitor.UCPitchCalculatorConfig()
        Me.xOil = New DalnoLix.TankMonitor.UCOilCalculatorConfig()
        Me.xPanelTopSelectProduct.SuspendLayout()
        Me.xPanelFlow.SuspendLayout()
        Me.xGroupObsDensitySelect.SuspendLayout()
        Me.xGroupMixDensity.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "品名："
        '
        'xMixConfig
        '
        Me.xMixConfig.Location = New System.Drawing.Point(220, 1)
        Me.xMixConfig.Name = "xMixConfig"
        Me.xMixConfig.Size = New System.Drawing.Size(128, 26)
        Me.xMixConfig.TabIndex = 1
        Me.xMixConfig.Text = "混合密度测量设置"
        Me.xMixConfig.UseVisualStyleBackColor = True
        '
        'xEnableMixDensity
        '
        Me.xEnableMixDensity.AutoSize = True
        Me.xEnableMixDensity.Location = New System.Drawing.Point(6, 3)
        Me.xEnableMixDensity.Name = "xEnableMixDensity"
        Me.xEnableMixDensity.Padding = New System.Windows.Forms.Padding(8, 4, 4, 4)
        Me.xEnableMixDensity.Size = New System.Drawing.Size(108, 24)
        Me.xEnableMixDensity.TabIndex = 0
        Me.xEnableMixDensity.Text = "启用混合密度"
        Me.xEnableMixDensity.UseVisualStyleBackColor = True
        '
        'xTreeProduct
        '
        Me.xTreeProduct.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.xTreeProduct.BackgroundStyle.Class = "TextBoxBorder"
        Me.xTreeProduct.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xTreeProduct.ButtonClear.Visible = True
        Me.xTreeProduct.ButtonDropDown.Visible = True
        Me.xTreeProduct.Location = New System.Drawing.Point(80, 3)
        Me.xTreeProduct.Name = "xTreeProduct"
        Me.xTreeProduct.Size = New System.Drawing.Size(239, 23)
        Me.xTreeProduct.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xTreeProduct.TabIndex = 24
        '
        'xPanelTopSelectProduct
        '
        Me.xPanelTopSelectProduct.Controls.Add(Me.xTreeProduct)
        Me.xPanelTopSelectProduct.Controls.Add(Me.Label2)
        Me.xPanelTopSelectProduct.Dock = System.Windows.Forms.DockStyle.Top
        Me.xPanelTopSelectProduct.Location = New System.Drawing.Point(5, 5)
        Me.xPanelTopSelectProduct.Margin = New System.Windows.Forms.Padding(2)
        Me.xPanelTopSelectProduct.Name = "xPanelTopSelectProduct"
        Me.xPanelTopSelectProduct.Size = New System.Drawing.Size(477, 36)
        Me.xPanelTopSelectProduct.TabIndex = 25
        '
        'xFromOtherDensity
        '
        Me.xFromOtherDensity.Location = New System.Drawing.Point(334, 4)
        Me.xFromOtherDensity.Name = "xFromOtherDensity"
        Me.xFromOtherDensity.Padding = New System.Windows.Forms.Padding(8, 4, 4, 4)
        Me.xFromOtherDensity.Size = New System.Drawing.Size(130, 36)
        Me.xFromOtherDensity.TabIndex = 3
        Me.xFromOtherDensity.Text = "其他测量密度"
        Me.xFromOtherDensity.UseVisualStyleBackColor = True
        '
        'xFromMixDensity
        '
        Me.xFromMixDensity.Location = New System.Drawing.Point(204, 4)
        Me.xFromMixDensity.Name = "xFromMixDensity"
        Me.xFromMixDensity.Padding = New System.Windows.Forms.Padding(8, 4, 4, 4)
        Me.xFromMixDensity.Size = New System.Drawing.Size(130, 36)
        Me.xFromMixDensity.TabIndex = 0
        Me.xFromMixDensity.Text = "混合修正密度"
        Me.xFromMixDensity.UseVisualStyleBackColor = True
        '
        'xFromServo
        '
        Me.xFromServo.Location = New System.Drawing.Point(104, 4)
        Me.xFromServo.Name = "xFromServo"
        Me.xFromServo.Padding = New System.Windows.Forms.Padding(8, 4, 4, 4)
        Me.xFromServo.Size = New System.Drawing.Size(100, 36)
        Me.xFromServo.TabIndex = 2
        Me.xFromServo.Text = "伺服密度"
        Me.xFromServo.UseVisualStyleBackColor = True
        '
        'xFromHims
        '
        Me.xFromHims.Location = New System.Drawing.Point(4, 4)
        Me.xFromHims.Margin = New System.Windows.Forms.Padding(4)
        Me.xFromHims.Name = "xFromHims"
        Me.xFromHims.Padding = New System.Windows.Forms.Padding(8, 4, 4, 4)
        Me.xFromHims.Size = New System.Drawing.Size(100, 36)
        Me.xFromHims.TabIndex = 1
        Me.xFromHims.Text = "Hims密度"
        Me.xFromHims.UseVisualStyleBackColor = True
        '
        'xPanelFlow
        '
        Me.xPanelFlow.Controls.Add(Me.xGroupObsDensitySelect)
        Me.xPanelFlow.Controls.Add(Me.xGroupMixDensity)
        Me.xPanelFlow.Controls.Add(Me.xChemical)
        Me.xPanelFlow.Controls.Add(Me.xLPG)
        Me.xPanelFlow.Controls.Add(Me.xPitch)
        Me.xPanelFlow.Controls.Add(Me.xOil)
        Me.xPanelFlow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xPanelFlow.Location = New System.Drawing.Point(5, 41)
        Me.xPanelFlow.Margin = New System.Windows.Forms.Padding(2)
        Me.xPanelFlow.Name = "xPanelFlow"
        Me.xPanelFlow.Size = New System.Drawing.Size(477, 596)
        Me.xPanelFlow.TabIndex = 28
        '
        'xGroupObsDensitySelect
        '
        Me.xGroupObsDensitySelect.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xGroupObsDensitySelect.CanvasColor = System.Drawing.Color.Transparent
        Me.xGroupObsDensitySelect.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xGroupObsDensitySelect.Controls.Add(Me.xFromOtherDensity)
        Me.xGroupObsDensitySelect.Controls.Add(Me.xFromHims)
        Me.xGroupObsDensitySelect.Controls.Add(Me.xFromMixDensity)
        Me.xGroupObsDensitySelect.Controls.Add(Me.xFromServo)
        Me.xGroupObsDensitySelect.Dock = System.Windows.Forms.DockStyle.Top
        Me.xGroupObsDensitySelect.DrawTitleBox = False
        Me.xGroupObsDensitySelect.Location = New System.Drawing.Point(0, 510)
        Me.xGroupObsDensitySelect.Name = "xGroupObsDensitySelect"
        Me.xGroupObsDensitySelect.Size = New System.Drawing.Size(477, 71)
        '
        '
        '
        Me.xGroupObsDensitySelect.Style.BackColor = System.Drawing.SystemColors.Control
        Me.xGroupObsDensitySelect.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.xGroupObsDensitySelect.Style.BackColorGradientAngle = 90
        Me.xGroupObsDensitySelect.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupObsDensitySelect.Style.BorderBottomWidth = 1
        Me.xGroupObsDensitySelect.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xGroupObsDensitySelect.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupObsDensitySelect.Style.BorderLeftWidth = 1
        Me.xGroupObsDensitySelect.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupObsDensitySelect.Style.BorderRightWidth = 1
        Me.xGroupObsDensitySelect.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupObsDensitySelect.Style.BorderTopWidth = 1
        Me.xGroupObsDensitySelect.Style.CornerDiameter = 4
        Me.xGroupObsDensitySelect.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.xGroupObsDensitySelect.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        '
        '
        '
        Me.xGroupObsDensitySelect.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xGroupObsDensitySelect.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xGroupObsDensitySelect.TabIndex = 32
        Me.xGroupObsDensitySelect.Text = "标准密度来源选择(选中的密度项作为视密度，计算标准密度)"
        '
        'xGroupMixDensity
        '
        Me.xGroupMixDensity.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xGroupMixDensity.CanvasColor = System.Drawing.Color.Transparent
        Me.xGroupMixDensity.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xGroupMixDensity.Controls.Add(Me.xMixConfig)
        Me.xGroupMixDensity.Controls.Add(Me.xEnableMixDensity)
        Me.xGroupMixDensity.Dock = System.Windows.Forms.DockStyle.Top
        Me.xGroupMixDensity.DrawTitleBox = False
        Me.xGroupMixDensity.Location = New System.Drawing.Point(0, 453)
        Me.xGroupMixDensity.Name = "xGroupMixDensity"
        Me.xGroupMixDensity.Size = New System.Drawing.Size(477, 57)
        '
        '
        '
        Me.xGroupMixDensity.Style.BackColor = System.Drawing.SystemColors.Control
        Me.xGroupMixDensity.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.xGroupMixDensity.Style.BackColorGradientAngle = 90
        Me.xGroupMixDensity.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupMixDensity.Style.BorderBottomWidth = 1
        Me.xGroupMixDensity.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xGroupMixDensity.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupMixDensity.Style.BorderLeftWidth = 1
        Me.xGroupMixDensity.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupMixDensity.Style.BorderRightWidth = 1
        Me.xGroupMixDensity.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupMixDensity.Style.BorderTopWidth = 1
        Me.xGroupMixDensity.Style.CornerDiameter = 4
        Me.xGroupMixDensity.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.xGroupMixDensity.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        '
        '
        '
        Me.xGroupMixDensity.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xGroupMixDensity.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xGroupMixDensity.TabIndex = 30
        Me.xGroupMixDensity.Text = "混合密度"
        '
        'xChemical
        '
        Me.xChemical.Dock = System.Windows.Forms.DockStyle.Top
        Me.xChemical.Location = New System.Drawing.Point(0, 301)
        Me.xChemical.Margin = New System.Windows.Forms.Padding(5)
        Me.xChemical.mLoaded = False
        Me.xChemical.mTankGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xChemical.Name = "xChemical"
        Me.xChemical.Size = New System.Drawing.Size(477, 152)
        Me.xChemical.TabIndex = 0
        Me.xChemical.Visible = False
        '
        'xLPG
        '
        Me.xLPG.Dock = System.Windows.Forms.DockStyle.Top
        Me.xLPG.Location = New System.Drawing.Point(0, 253)
        Me.xLPG.Margin = New System.Windows.Forms.Padding(5)
        Me.xLPG.mLoaded = False
        Me.xLPG.mTankGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xLPG.Name = "xLPG"
        Me.xLPG.Size = New System.Drawing.Size(477, 48)
        Me.xLPG.TabIndex = 1
        Me.xLPG.Visible = False
        '
        'xPitch
        '
        Me.xPitch.Dock = System.Windows.Forms.DockStyle.Top
        Me.xPitch.Location = New System.Drawing.Point(0, 141)
        Me.xPitch.Margin = New System.Windows.Forms.Padding(5)
        Me.xPitch.mLoaded = False
        Me.xPitch.mTankGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xPitch.Name = "xPitch"
        Me.xPitch.Size = New System.Drawing.Size(477, 112)
        Me.xPitch.TabIndex = 5
        '
        'xOil
        '
        Me.xOil.Dock = System.Windows.Forms.DockStyle.Top
        Me.xOil.Location = New System.Drawing.Point(0, 0)
        Me.xOil.Margin = New System.Windows.Forms.Padding(5)
        Me.xOil.mLoaded = False
        Me.xOil.mTankGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xOil.Name = "xOil"
        Me.xOil.Size = New System.Drawing.Size(477, 141)
        Me.xOil.TabIndex = 2
        '
        'UCProductCalcOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.xPanelFlow)
        Me.Controls.Add(Me.xPanelTopSelectProduct)
        Me.DoubleBuffered = True
        Me.Name = "UCProductCalcOptions"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(487, 642)
        Me.Tag = "DalnoLix.TankMonitor.Base.RealConfig.ProductAndDensity"
        Me.xPanelTopSelectProduct.ResumeLayout(False)
        Me.xPanelTopSelectProduct.PerformLayout()
        Me.xPanelFlow.ResumeLayout(False)
        Me.xGroupObsDensitySelect.ResumeLayout(False)
        Me.xGroupMixDensity.ResumeLayout(False)
        Me.xGroupMixDensity.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As Label
    Friend WithEvents xChemical As UCChemicalCalculatorConfig
    Friend WithEvents xLPG As UCLPGCalculatorConfig
    Friend WithEvents xOil As UCOilCalculatorConfig
    Friend WithEvents xEnableMixDensity As CheckBox
    Friend WithEvents xMixConfig As Button
    Friend WithEvents xTreeProduct As DevComponents.DotNetBar.Controls.ComboTree
    Friend WithEvents xPitch As UCPitchCalculatorConfig
    Friend WithEvents xPanelTopSelectProduct As Panel
    Friend WithEvents xFromMixDensity As CheckBox
    Friend WithEvents xPanelFlow As Panel
    Friend WithEvents xFromServo As CheckBox
    Friend WithEvents xFromHims As CheckBox
    Friend WithEvents xFromOtherDensity As CheckBox
    Friend WithEvents xGroupObsDensitySelect As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xGroupMixDensity As DevComponents.DotNetBar.Controls.GroupPanel
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCHimsOptions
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
        Me.xLPAnalyze = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xLPActiveConfig = New DevComponents.DotNetBar.ButtonX()
        Me.xHistoryLPAmendmentMode = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xAcitveLPAmendmentMode = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.xEnableAutoAnalyzer = New System.Windows.Forms.CheckBox()
        Me.xEnableAutoUpdateLP = New System.Windows.Forms.CheckBox()
        Me.xGroupRevise = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.xEnableHimsDensityCorrection = New System.Windows.Forms.CheckBox()
        Me.xDensityCorrection = New DevComponents.DotNetBar.ButtonX()
        Me.xGroupHims = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.xHIMSFilter = New System.Windows.Forms.CheckBox()
        Me.xFilterScale = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.xLPAnalyze.SuspendLayout()
        Me.xGroupRevise.SuspendLayout()
        Me.xGroupHims.SuspendLayout()
        CType(Me.xFilterScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xLPAnalyze
        '
        Me.xLPAnalyze.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xLPAnalyze.CanvasColor = System.Drawing.Color.Transparent
        Me.xLPAnalyze.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xLPAnalyze.Controls.Add(Me.xLPActiveConfig)
        Me.xLPAnalyze.Controls.Add(Me.xHistoryLPAmendmentMode)
        Me.xLPAnalyze.Controls.Add(Me.xAcitveLPAmendmentMode)
        Me.xLPAnalyze.Controls.Add(Me.xEnableAutoAnalyzer)
        Me.xLPAnalyze.Controls.Add(Me.xEnableAutoUpdateLP)
        Me.xLPAnalyze.Dock = System.Windows.Forms.DockStyle.Top
        Me.xLPAnalyze.DrawTitleBox = False
        Me.xLPAnalyze.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLPAnalyze.Location = New System.Drawing.Point(5, 71)
        Me.xLPAnalyze.Name = "xLPAnalyze"
        Me.xLPAnalyze.Size = New System.Drawing.Size(694, 137)
        '
        '
        '
        Me.xLPAnalyze.Style.BackColor = System.Drawing.SystemColors.Control
        Me.xLPAnalyze.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.xLPAnalyze.Style.BackColorGradientAngle = 90
        Me.xLPAnalyze.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xLPAnalyze.Style.BorderBottomWidth = 1
        Me.xLPAnalyze.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xLPAnalyze.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xLPAnalyze.Style.BorderLeftWidth = 1
        Me.xLPAnalyze.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xLPAnalyze.Style.BorderRightWidth = 1
        Me.xLPAnalyze.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xLPAnalyze.Style.BorderTopWidth = 1
        Me.xLPAnalyze.Style.CornerDiameter = 4
        Me.xLPAnalyze.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.xLPAnalyze.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        '
        '
        '
        Me.xLPAnalyze.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xLPAnalyze.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLPAnalyze.TabIndex = 33
        Me.xLPAnalyze.Text = "HIMS密度仪表参数修正(更新仪表)"
        '
        'xLPActiveConfig
        '
        Me.xLPActiveConfig.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xLPActiveConfig.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xLPActiveConfig.Location = New System.Drawing.Point(440, 37)
        Me.xLPActiveConfig.Name = "xLPActiveConfig"
        Me.xLPActiveConfig.Size = New System.Drawing.Size(142, 30)
        Me.xLPActiveConfig.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xLPActiveConfig.TabIndex = 10
        Me.xLPActiveConfig.Text = "动态LP模型表配置"
        '
        'xHistoryLPAmendmentMode
        '
        '
        '
        '
        Me.xHistoryLPAmendmentMode.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xHistoryLPAmendmentMode.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.xHistoryLPAmendmentMode.Location = New System.Drawing.Point(203, 43)
        Me.xHistoryLPAmendmentMode.Name = "xHistoryLPAmendmentMode"
        Me.xHistoryLPAmendmentMode.Size = New System.Drawing.Size(277, 22)
        Me.xHistoryLPAmendmentMode.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xHistoryLPAmendmentMode.TabIndex = 3
        Me.xHistoryLPAmendmentMode.Text = "历史趋势优化(需要足够历史记录)"
        '
        'xAcitveLPAmendmentMode
        '
        '
        '
        '
        Me.xAcitveLPAmendmentMode.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xAcitveLPAmendmentMode.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.xAcitveLPAmendmentMode.Checked = True
        Me.xAcitveLPAmendmentMode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.xAcitveLPAmendmentMode.CheckValue = "Y"
        Me.xAcitveLPAmendmentMode.Location = New System.Drawing.Point(59, 43)
        Me.xAcitveLPAmendmentMode.Name = "xAcitveLPAmendmentMode"
        Me.xAcitveLPAmendmentMode.Size = New System.Drawing.Size(128, 22)
        Me.xAcitveLPAmendmentMode.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xAcitveLPAmendmentMode.TabIndex = 2
        Me.xAcitveLPAmendmentMode.Text = "动态LP模式优化"
        '
        'xEnableAutoAnalyzer
        '
        Me.xEnableAutoAnalyzer.AutoSize = True
        Me.xEnableAutoAnalyzer.Location = New System.Drawing.Point(9, 12)
        Me.xEnableAutoAnalyzer.Name = "xEnableAutoAnalyzer"
        Me.xEnableAutoAnalyzer.Padding = New System.Windows.Forms.Padding(8, 4, 4, 4)
        Me.xEnableAutoAnalyzer.Size = New System.Drawing.Size(336, 24)
        Me.xEnableAutoAnalyzer.TabIndex = 0
        Me.xEnableAutoAnalyzer.Text = "启用Hims密度参数自动优化分析(需要修正时会显示消息)"
        Me.xEnableAutoAnalyzer.UseVisualStyleBackColor = True
        '
        'xEnableAutoUpdateLP
        '
        Me.xEnableAutoUpdateLP.AutoSize = True
        Me.xEnableAutoUpdateLP.Location = New System.Drawing.Point(9, 76)
        Me.xEnableAutoUpdateLP.Name = "xEnableAutoUpdateLP"
        Me.xEnableAutoUpdateLP.Padding = New System.Windows.Forms.Padding(8, 4, 4, 4)
        Me.xEnableAutoUpdateLP.Size = New System.Drawing.Size(420, 24)
        Me.xEnableAutoUpdateLP.TabIndex = 1
        Me.xEnableAutoUpdateLP.Text = "Hims密度参数自动更新(分析需要修正参数时，自动执行，无需人工操作)"
        Me.xEnableAutoUpdateLP.UseVisualStyleBackColor = True
        '
        'xGroupRevise
        '
        Me.xGroupRevise.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xGroupRevise.CanvasColor = System.Drawing.Color.Transparent
        Me.xGroupRevise.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xGroupRevise.Controls.Add(Me.xEnableHimsDensityCorrection)
        Me.xGroupRevise.Controls.Add(Me.xDensityCorrection)
        Me.xGroupRevise.Dock = System.Windows.Forms.DockStyle.Top
        Me.xGroupRevise.DrawTitleBox = False
        Me.xGroupRevise.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xGroupRevise.Location = New System.Drawing.Point(5, 208)
        Me.xGroupRevise.Name = "xGroupRevise"
        Me.xGroupRevise.Size = New System.Drawing.Size(694, 76)
        '
        '
        '
        Me.xGroupRevise.Style.BackColor = System.Drawing.SystemColors.Control
        Me.xGroupRevise.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.xGroupRevise.Style.BackColorGradientAngle = 90
        Me.xGroupRevise.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupRevise.Style.BorderBottomWidth = 1
        Me.xGroupRevise.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xGroupRevise.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupRevise.Style.BorderLeftWidth = 1
        Me.xGroupRevise.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupRevise.Style.BorderRightWidth = 1
        Me.xGroupRevise.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupRevise.Style.BorderTopWidth = 1
        Me.xGroupRevise.Style.CornerDiameter = 4
        Me.xGroupRevise.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.xGroupRevise.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        '
        '
        '
        Me.xGroupRevise.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xGroupRevise.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xGroupRevise.TabIndex = 32
        Me.xGroupRevise.Text = "HIMS测量密度偏差校正(仅限上位机，不影响仪表)"
        '
        'xEnableHimsDensityCorrection
        '
        Me.xEnableHimsDensityCorrection.AutoSize = True
        Me.xEnableHimsDensityCorrection.Location = New System.Drawing.Point(9, 11)
        Me.xEnableHimsDensityCorrection.Name = "xEnableHimsDensityCorrection"
        Me.xEnableHimsDensityCorrection.Padding = New System.Windows.Forms.Padding(8, 4, 4, 4)
        Me.xEnableHimsDensityCorrection.Size = New System.Drawing.Size(168, 24)
        Me.xEnableHimsDensityCorrection.TabIndex = 10
        Me.xEnableHimsDensityCorrection.Text = "启用Hims密度上位机修正"
        Me.xEnableHimsDensityCorrection.UseVisualStyleBackColor = True
        '
        'xDensityCorrection
        '
        Me.xDensityCorrection.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xDensityCorrection.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xDensityCorrection.Location = New System.Drawing.Point(336, 8)
        Me.xDensityCorrection.Name = "xDensityCorrection"
        Me.xDensityCorrection.Size = New System.Drawing.Size(142, 30)
        Me.xDensityCorrection.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xDensityCorrection.TabIndex = 9
        Me.xDensityCorrection.Text = "密度修正参数配置"
        '
        'xGroupHims
        '
        Me.xGroupHims.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.xGroupHims.CanvasColor = System.Drawing.Color.Transparent
        Me.xGroupHims.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xGroupHims.Controls.Add(Me.Label5)
        Me.xGroupHims.Controls.Add(Me.xHIMSFilter)
        Me.xGroupHims.Controls.Add(Me.xFilterScale)
        Me.xGroupHims.Controls.Add(Me.Label4)
        Me.xGroupHims.Dock = System.Windows.Forms.DockStyle.Top
        Me.xGroupHims.DrawTitleBox = False
        Me.xGroupHims.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xGroupHims.Location = New System.Drawing.Point(5, 5)
        Me.xGroupHims.Name = "xGroupHims"
        Me.xGroupHims.Size = New System.Drawing.Size(694, 66)
        '
        '
        '
        Me.xGroupHims.Style.BackColor = System.Drawing.SystemColors.Control
        Me.xGroupHims.Style.BackColor2 = System.Drawing.SystemColors.Control
        Me.xGroupHims.Style.BackColorGradientAngle = 90
        Me.xGroupHims.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupHims.Style.BorderBottomWidth = 1
        Me.xGroupHims.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xGroupHims.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupHims.Style.BorderLeftWidth = 1
        Me.xGroupHims.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupHims.Style.BorderRightWidth = 1
        Me.xGroupHims.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xGroupHims.Style.BorderTopWidth = 1
        Me.xGroupHims.Style.CornerDiameter = 4
        Me.xGroupHims.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.xGroupHims.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        '
        '
        '
        Me.xGroupHims.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xGroupHims.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xGroupHims.TabIndex = 31
        Me.xGroupHims.Text = "HIMS测量密度波动过滤"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Maroon
        Me.Label5.Location = New System.Drawing.Point(261, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(173, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "值越大越平缓，默认5,范围2-50"
        '
        'xHIMSFilter
        '
        Me.xHIMSFilter.AutoSize = True
        Me.xHIMSFilter.Location = New System.Drawing.Point(18, 15)
        Me.xHIMSFilter.Name = "xHIMSFilter"
        Me.xHIMSFilter.Size = New System.Drawing.Size(72, 16)
        Me.xHIMSFilter.TabIndex = 0
        Me.xHIMSFilter.Text = "启用过滤"
        Me.xHIMSFilter.UseVisualStyleBackColor = True
        '
        'xFilterScale
        '
        Me.xFilterScale.Location = New System.Drawing.Point(187, 12)
        Me.xFilterScale.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.xFilterScale.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.xFilterScale.Name = "xFilterScale"
        Me.xFilterScale.Size = New System.Drawing.Size(68, 21)
        Me.xFilterScale.TabIndex = 7
        Me.xFilterScale.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(117, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "过滤级别："
        '
        'UCHimsOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.xGroupRevise)
        Me.Controls.Add(Me.xLPAnalyze)
        Me.Controls.Add(Me.xGroupHims)
        Me.Name = "UCHimsOptions"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(704, 305)
        Me.Tag = "DalnoLix.TankMonitor.Base.RealConfig.ProductAndDensity"
        Me.xLPAnalyze.ResumeLayout(False)
        Me.xLPAnalyze.PerformLayout()
        Me.xGroupRevise.ResumeLayout(False)
        Me.xGroupRevise.PerformLayout()
        Me.xGroupHims.ResumeLayout(False)
        Me.xGroupHims.PerformLayout()
        CType(Me.xFilterScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xLPAnalyze As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xEnableAutoAnalyzer As System.Windows.Forms.CheckBox
    Friend WithEvents xEnableAutoUpdateLP As System.Windows.Forms.CheckBox
    Friend WithEvents xGroupRevise As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents xDensityCorrection As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xGroupHims As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xHIMSFilter As System.Windows.Forms.CheckBox
    Friend WithEvents xFilterScale As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents xHistoryLPAmendmentMode As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xAcitveLPAmendmentMode As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents xEnableHimsDensityCorrection As System.Windows.Forms.CheckBox
    Friend WithEvents xLPActiveConfig As DevComponents.DotNetBar.ButtonX

End Class

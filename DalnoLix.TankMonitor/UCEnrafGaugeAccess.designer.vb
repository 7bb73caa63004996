<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCEnrafGaugeAccess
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
        Me.xGaugeStatus = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.xLevelStatus = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.xHelp = New DevComponents.DotNetBar.LabelItem()
        Me.xProgress = New DevComponents.DotNetBar.CircularProgressItem()
        Me.xPauseAutoPatrol = New DevComponents.DotNetBar.CheckBoxItem()
        Me.xButton1StopMeasure = New DevComponents.DotNetBar.ButtonItem()
        Me.xTabCommand = New System.Windows.Forms.TabPage()
        Me.xManual = New DalnoLix.TankMonitor.UCEnrafManualCommand()
        Me.xTabErrorCode = New System.Windows.Forms.TabPage()
        Me.xErrorCode1 = New DalnoLix.TankMonitor.UCEnrafErrorCode()
        Me.xTabPageTem = New System.Windows.Forms.TabPage()
        Me.xTemMeasure1 = New DalnoLix.TankMonitor.UCEnrafTemMeasure()
        Me.xTabPageDensity = New System.Windows.Forms.TabPage()
        Me.xDensityMeasure1 = New DalnoLix.TankMonitor.UCEnrafDensityMeasure()
        Me.xTabPageWater = New System.Windows.Forms.TabPage()
        Me.xWaterMeasure1 = New DalnoLix.TankMonitor.UCEnrafWaterMeasure()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx2.SuspendLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xTabCommand.SuspendLayout()
        Me.xTabErrorCode.SuspendLayout()
        Me.xTabPageTem.SuspendLayout()
        Me.xTabPageDensity.SuspendLayout()
        Me.xTabPageWater.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'xGaugeStatus
        '
        Me.xGaugeStatus.Location = New System.Drawing.Point(304, 9)
        Me.xGaugeStatus.Name = "xGaugeStatus"
        Me.xGaugeStatus.ReadOnly = True
        Me.xGaugeStatus.Size = New System.Drawing.Size(135, 21)
        Me.xGaugeStatus.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(237, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "仪表状态"
        '
        'xLevelStatus
        '
        Me.xLevelStatus.Location = New System.Drawing.Point(92, 9)
        Me.xLevelStatus.Name = "xLevelStatus"
        Me.xLevelStatus.ReadOnly = True
        Me.xLevelStatus.Size = New System.Drawing.Size(113, 21)
        Me.xLevelStatus.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "测量状态"
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx2.Controls.Add(Me.xGaugeStatus)
        Me.PanelEx2.Controls.Add(Me.Label3)
        Me.PanelEx2.Controls.Add(Me.xLevelStatus)
        Me.PanelEx2.Controls.Add(Me.Label4)
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx2.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(548, 41)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 18
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xHelp, Me.xProgress, Me.xPauseAutoPatrol, Me.xButton1StopMeasure})
        Me.Bar1.Location = New System.Drawing.Point(0, 513)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(548, 32)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Bar1.TabIndex = 20
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'xHelp
        '
        Me.xHelp.Name = "xHelp"
        Me.xHelp.Text = "仪表操作状态显示"
        '
        'xProgress
        '
        Me.xProgress.Name = "xProgress"
        '
        'xPauseAutoPatrol
        '
        Me.xPauseAutoPatrol.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.xPauseAutoPatrol.Name = "xPauseAutoPatrol"
        Me.xPauseAutoPatrol.Text = "暂停当前串口巡检"
        Me.xPauseAutoPatrol.Visible = False
        '
        'xButton1StopMeasure
        '
        Me.xButton1StopMeasure.BeginGroup = True
        Me.xButton1StopMeasure.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xButton1StopMeasure.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.xButton1StopMeasure.Name = "xButton1StopMeasure"
        Me.xButton1StopMeasure.Symbol = ChrW(&HF04D)
        Me.xButton1StopMeasure.Text = "停止当前仪表操作"
        '
        'xTabCommand
        '
        Me.xTabCommand.Controls.Add(Me.xManual)
        Me.xTabCommand.Location = New System.Drawing.Point(4, 22)
        Me.xTabCommand.Name = "xTabCommand"
        Me.xTabCommand.Padding = New System.Windows.Forms.Padding(3)
        Me.xTabCommand.Size = New System.Drawing.Size(540, 446)
        Me.xTabCommand.TabIndex = 5
        Me.xTabCommand.Text = "手工指令"
        Me.xTabCommand.UseVisualStyleBackColor = True
        '
        'xManual
        '
        Me.xManual.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xManual.Location = New System.Drawing.Point(3, 3)
        Me.xManual.mgauge = Nothing
        Me.xManual.mLoaded = False
        Me.xManual.Name = "xManual"
        Me.xManual.Size = New System.Drawing.Size(534, 440)
        Me.xManual.TabIndex = 0
        '
        'xTabErrorCode
        '
        Me.xTabErrorCode.Controls.Add(Me.xErrorCode1)
        Me.xTabErrorCode.Location = New System.Drawing.Point(4, 22)
        Me.xTabErrorCode.Name = "xTabErrorCode"
        Me.xTabErrorCode.Padding = New System.Windows.Forms.Padding(3)
        Me.xTabErrorCode.Size = New System.Drawing.Size(540, 446)
        Me.xTabErrorCode.TabIndex = 4
        Me.xTabErrorCode.Text = "仪表错误码"
        Me.xTabErrorCode.UseVisualStyleBackColor = True
        '
        'xErrorCode1
        '
        Me.xErrorCode1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xErrorCode1.Location = New System.Drawing.Point(3, 3)
        Me.xErrorCode1.mgauge = Nothing
        Me.xErrorCode1.mLoaded = False
        Me.xErrorCode1.Name = "xErrorCode1"
        Me.xErrorCode1.Size = New System.Drawing.Size(534, 440)
        Me.xErrorCode1.TabIndex = 0
        '
        'xTabPageTem
        '
        Me.xTabPageTem.Controls.Add(Me.xTemMeasure1)
        Me.xTabPageTem.Location = New System.Drawing.Point(4, 22)
        Me.xTabPageTem.Name = "xTabPageTem"
        Me.xTabPageTem.Padding = New System.Windows.Forms.Padding(3)
        Me.xTabPageTem.Size = New System.Drawing.Size(540, 446)
        Me.xTabPageTem.TabIndex = 2
        Me.xTabPageTem.Text = "温度检测"
        Me.xTabPageTem.UseVisualStyleBackColor = True
        '
        'xTemMeasure1
        '
        Me.xTemMeasure1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xTemMeasure1.Location = New System.Drawing.Point(3, 3)
        Me.xTemMeasure1.mgauge = Nothing
        Me.xTemMeasure1.mLoaded = False
        Me.xTemMeasure1.Name = "xTemMeasure1"
        Me.xTemMeasure1.Size = New System.Drawing.Size(534, 440)
        Me.xTemMeasure1.TabIndex = 0
        '
        'xTabPageDensity
        '
        Me.xTabPageDensity.Controls.Add(Me.xDensityMeasure1)
        Me.xTabPageDensity.Location = New System.Drawing.Point(4, 22)
        Me.xTabPageDensity.Name = "xTabPageDensity"
        Me.xTabPageDensity.Padding = New System.Windows.Forms.Padding(3)
        Me.xTabPageDensity.Size = New System.Drawing.Size(540, 446)
        Me.xTabPageDensity.TabIndex = 1
        Me.xTabPageDensity.Text = "伺服密度检测"
        Me.xTabPageDensity.UseVisualStyleBackColor = True
        '
        'xDensityMeasure1
        '
        Me.xDensityMeasure1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDensityMeasure1.Location = New System.Drawing.Point(3, 3)
        Me.xDensityMeasure1.mgauge = Nothing
        Me.xDensityMeasure1.mLoaded = False
        Me.xDensityMeasure1.Name = "xDensityMeasure1"
        Me.xDensityMeasure1.Size = New System.Drawing.Size(534, 440)
        Me.xDensityMeasure1.TabIndex = 0
        '
        'xTabPageWater
        '
        Me.xTabPageWater.Controls.Add(Me.xWaterMeasure1)
        Me.xTabPageWater.Location = New System.Drawing.Point(4, 22)
        Me.xTabPageWater.Name = "xTabPageWater"
        Me.xTabPageWater.Padding = New System.Windows.Forms.Padding(3)
        Me.xTabPageWater.Size = New System.Drawing.Size(540, 446)
        Me.xTabPageWater.TabIndex = 0
        Me.xTabPageWater.Text = "水位检测"
        Me.xTabPageWater.UseVisualStyleBackColor = True
        '
        'xWaterMeasure1
        '
        Me.xWaterMeasure1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xWaterMeasure1.Location = New System.Drawing.Point(3, 3)
        Me.xWaterMeasure1.mgauge = Nothing
        Me.xWaterMeasure1.mLoaded = False
        Me.xWaterMeasure1.Name = "xWaterMeasure1"
        Me.xWaterMeasure1.Size = New System.Drawing.Size(534, 440)
        Me.xWaterMeasure1.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.xTabPageWater)
        Me.TabControl1.Controls.Add(Me.xTabPageDensity)
        Me.TabControl1.Controls.Add(Me.xTabPageTem)
        Me.TabControl1.Controls.Add(Me.xTabErrorCode)
        Me.TabControl1.Controls.Add(Me.xTabCommand)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(548, 472)
        Me.TabControl1.TabIndex = 19
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.TabControl1)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 41)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(548, 472)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 21
        Me.PanelEx1.Text = "PanelEx1"
        '
        'UCEnrafGaugeAccess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.Bar1)
        Me.Controls.Add(Me.PanelEx2)
        Me.Name = "UCEnrafGaugeAccess"
        Me.Size = New System.Drawing.Size(548, 545)
        Me.PanelEx2.ResumeLayout(False)
        Me.PanelEx2.PerformLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xTabCommand.ResumeLayout(False)
        Me.xTabErrorCode.ResumeLayout(False)
        Me.xTabPageTem.ResumeLayout(False)
        Me.xTabPageDensity.ResumeLayout(False)
        Me.xTabPageWater.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.PanelEx1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xGaugeStatus As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents xLevelStatus As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents xHelp As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xProgress As DevComponents.DotNetBar.CircularProgressItem
    Friend WithEvents xButton1StopMeasure As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xPauseAutoPatrol As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents xTabCommand As System.Windows.Forms.TabPage
    Friend WithEvents xManual As DalnoLix.TankMonitor.UCEnrafManualCommand
    Friend WithEvents xTabErrorCode As System.Windows.Forms.TabPage
    Friend WithEvents xErrorCode1 As DalnoLix.TankMonitor.UCEnrafErrorCode
    Friend WithEvents xTabPageTem As System.Windows.Forms.TabPage
    Friend WithEvents xTemMeasure1 As DalnoLix.TankMonitor.UCEnrafTemMeasure
    Friend WithEvents xTabPageDensity As System.Windows.Forms.TabPage
    Friend WithEvents xDensityMeasure1 As DalnoLix.TankMonitor.UCEnrafDensityMeasure
    Friend WithEvents xTabPageWater As System.Windows.Forms.TabPage
    Friend WithEvents xWaterMeasure1 As DalnoLix.TankMonitor.UCEnrafWaterMeasure
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx

End Class

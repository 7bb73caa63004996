<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGaugeAccess
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.xGaugeStatus = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.xTabPageWater = New System.Windows.Forms.TabPage()
        Me.xWaterMeasure1 = New DalnoLix.UCEnrafWaterMeasure()
        Me.xTabPageDensity = New System.Windows.Forms.TabPage()
        Me.xDensityMeasure1 = New DalnoLix.UCEnrafDensityMeasure()
        Me.xTabPageTem = New System.Windows.Forms.TabPage()
        Me.xTemMeasure1 = New DalnoLix.UCEnrafTemMeasure()
        Me.xTabErrorCode = New System.Windows.Forms.TabPage()
        Me.xErrorCode1 = New DalnoLix.UCEnrafErrorCode()
        Me.xTabCommand = New System.Windows.Forms.TabPage()
        Me.xManual = New DalnoLix.UCEnrafManualCommand()
        Me.xPauseAutoPatrol = New System.Windows.Forms.CheckBox()
        Me.xCancel = New System.Windows.Forms.Button()
        Me.xButton1StopMeasure = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.xHelp = New System.Windows.Forms.ToolStripStatusLabel()
        Me.xProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.xToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.xLevelStatus = New System.Windows.Forms.TextBox()
        Me.xGaugeSelect = New DalnoLix.UCGaugeSelectNoGroup()
        Me.TabControl1.SuspendLayout()
        Me.xTabPageWater.SuspendLayout()
        Me.xTabPageDensity.SuspendLayout()
        Me.xTabPageTem.SuspendLayout()
        Me.xTabErrorCode.SuspendLayout()
        Me.xTabCommand.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(222, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "仪表状态"
        '
        'xGaugeStatus
        '
        Me.xGaugeStatus.Location = New System.Drawing.Point(289, 34)
        Me.xGaugeStatus.Name = "xGaugeStatus"
        Me.xGaugeStatus.ReadOnly = True
        Me.xGaugeStatus.Size = New System.Drawing.Size(135, 21)
        Me.xGaugeStatus.TabIndex = 7
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.xTabPageWater)
        Me.TabControl1.Controls.Add(Me.xTabPageDensity)
        Me.TabControl1.Controls.Add(Me.xTabPageTem)
        Me.TabControl1.Controls.Add(Me.xTabErrorCode)
        Me.TabControl1.Controls.Add(Me.xTabCommand)
        Me.TabControl1.Location = New System.Drawing.Point(9, 71)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(483, 242)
        Me.TabControl1.TabIndex = 8
        '
        'xTabPageWater
        '
        Me.xTabPageWater.Controls.Add(Me.xWaterMeasure1)
        Me.xTabPageWater.Location = New System.Drawing.Point(4, 22)
        Me.xTabPageWater.Name = "xTabPageWater"
        Me.xTabPageWater.Padding = New System.Windows.Forms.Padding(3)
        Me.xTabPageWater.Size = New System.Drawing.Size(475, 216)
        Me.xTabPageWater.TabIndex = 0
        Me.xTabPageWater.Text = "水位检测"
        Me.xTabPageWater.UseVisualStyleBackColor = True
        '
        'xWaterMeasure1
        '
        Me.xWaterMeasure1.Location = New System.Drawing.Point(7, 7)
        Me.xWaterMeasure1.mgauge = Nothing
        Me.xWaterMeasure1.mLoaded = False
        Me.xWaterMeasure1.Name = "xWaterMeasure1"
        Me.xWaterMeasure1.Size = New System.Drawing.Size(455, 201)
        Me.xWaterMeasure1.TabIndex = 0
        '
        'xTabPageDensity
        '
        Me.xTabPageDensity.Controls.Add(Me.xDensityMeasure1)
        Me.xTabPageDensity.Location = New System.Drawing.Point(4, 22)
        Me.xTabPageDensity.Name = "xTabPageDensity"
        Me.xTabPageDensity.Padding = New System.Windows.Forms.Padding(3)
        Me.xTabPageDensity.Size = New System.Drawing.Size(475, 216)
        Me.xTabPageDensity.TabIndex = 1
        Me.xTabPageDensity.Text = "伺服密度检测"
        Me.xTabPageDensity.UseVisualStyleBackColor = True
        '
        'xDensityMeasure1
        '
        Me.xDensityMeasure1.Location = New System.Drawing.Point(3, 2)
        Me.xDensityMeasure1.mgauge = Nothing
        Me.xDensityMeasure1.mLoaded = False
        Me.xDensityMeasure1.Name = "xDensityMeasure1"
        Me.xDensityMeasure1.Size = New System.Drawing.Size(467, 212)
        Me.xDensityMeasure1.TabIndex = 0
        '
        'xTabPageTem
        '
        Me.xTabPageTem.Controls.Add(Me.xTemMeasure1)
        Me.xTabPageTem.Location = New System.Drawing.Point(4, 22)
        Me.xTabPageTem.Name = "xTabPageTem"
        Me.xTabPageTem.Padding = New System.Windows.Forms.Padding(3)
        Me.xTabPageTem.Size = New System.Drawing.Size(475, 216)
        Me.xTabPageTem.TabIndex = 2
        Me.xTabPageTem.Text = "温度检测"
        Me.xTabPageTem.UseVisualStyleBackColor = True
        '
        'xTemMeasure1
        '
        Me.xTemMeasure1.Location = New System.Drawing.Point(3, 3)
        Me.xTemMeasure1.mgauge = Nothing
        Me.xTemMeasure1.mLoaded = False
        Me.xTemMeasure1.Name = "xTemMeasure1"
        Me.xTemMeasure1.Size = New System.Drawing.Size(470, 210)
        Me.xTemMeasure1.TabIndex = 0
        '
        'xTabErrorCode
        '
        Me.xTabErrorCode.Controls.Add(Me.xErrorCode1)
        Me.xTabErrorCode.Location = New System.Drawing.Point(4, 22)
        Me.xTabErrorCode.Name = "xTabErrorCode"
        Me.xTabErrorCode.Padding = New System.Windows.Forms.Padding(3)
        Me.xTabErrorCode.Size = New System.Drawing.Size(475, 216)
        Me.xTabErrorCode.TabIndex = 4
        Me.xTabErrorCode.Text = "仪表错误码"
        Me.xTabErrorCode.UseVisualStyleBackColor = True
        '
        'xErrorCode1
        '
        Me.xErrorCode1.Location = New System.Drawing.Point(7, 7)
        Me.xErrorCode1.mgauge = Nothing
        Me.xErrorCode1.mLoaded = False
        Me.xErrorCode1.Name = "xErrorCode1"
        Me.xErrorCode1.Size = New System.Drawing.Size(439, 202)
        Me.xErrorCode1.TabIndex = 0
        '
        'xTabCommand
        '
        Me.xTabCommand.Controls.Add(Me.xManual)
        Me.xTabCommand.Location = New System.Drawing.Point(4, 22)
        Me.xTabCommand.Name = "xTabCommand"
        Me.xTabCommand.Padding = New System.Windows.Forms.Padding(3)
        Me.xTabCommand.Size = New System.Drawing.Size(475, 216)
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
        Me.xManual.Size = New System.Drawing.Size(469, 210)
        Me.xManual.TabIndex = 0
        '
        'xPauseAutoPatrol
        '
        Me.xPauseAutoPatrol.AutoSize = True
        Me.xPauseAutoPatrol.Location = New System.Drawing.Point(13, 323)
        Me.xPauseAutoPatrol.Name = "xPauseAutoPatrol"
        Me.xPauseAutoPatrol.Size = New System.Drawing.Size(120, 16)
        Me.xPauseAutoPatrol.TabIndex = 5
        Me.xPauseAutoPatrol.Text = "暂停当前串口巡检"
        Me.xPauseAutoPatrol.UseVisualStyleBackColor = True
        Me.xPauseAutoPatrol.Visible = False
        '
        'xCancel
        '
        Me.xCancel.Location = New System.Drawing.Point(417, 319)
        Me.xCancel.Name = "xCancel"
        Me.xCancel.Size = New System.Drawing.Size(75, 23)
        Me.xCancel.TabIndex = 9
        Me.xCancel.Text = "退出"
        Me.xCancel.UseVisualStyleBackColor = True
        '
        'xButton1StopMeasure
        '
        Me.xButton1StopMeasure.Location = New System.Drawing.Point(289, 319)
        Me.xButton1StopMeasure.Name = "xButton1StopMeasure"
        Me.xButton1StopMeasure.Size = New System.Drawing.Size(122, 23)
        Me.xButton1StopMeasure.TabIndex = 11
        Me.xButton1StopMeasure.Text = "停止当前仪表操作"
        Me.xButton1StopMeasure.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xHelp, Me.xProgress})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 348)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(500, 22)
        Me.StatusStrip1.TabIndex = 13
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'xHelp
        '
        Me.xHelp.Name = "xHelp"
        Me.xHelp.Size = New System.Drawing.Size(352, 17)
        Me.xHelp.Spring = True
        Me.xHelp.Text = "仪表操作状态显示"
        Me.xHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'xProgress
        '
        Me.xProgress.Maximum = 200
        Me.xProgress.Name = "xProgress"
        Me.xProgress.Size = New System.Drawing.Size(100, 16)
        Me.xProgress.Step = 5
        Me.xProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.xProgress.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "测量状态"
        '
        'xLevelStatus
        '
        Me.xLevelStatus.Location = New System.Drawing.Point(77, 34)
        Me.xLevelStatus.Name = "xLevelStatus"
        Me.xLevelStatus.ReadOnly = True
        Me.xLevelStatus.Size = New System.Drawing.Size(113, 21)
        Me.xLevelStatus.TabIndex = 5
        '
        'xGaugeSelect
        '
        Me.xGaugeSelect.Location = New System.Drawing.Point(9, 2)
        Me.xGaugeSelect.mLoaded = False
        Me.xGaugeSelect.Name = "xGaugeSelect"
        Me.xGaugeSelect.Size = New System.Drawing.Size(415, 29)
        Me.xGaugeSelect.TabIndex = 14
        '
        'FrmGaugeAccess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 370)
        Me.Controls.Add(Me.xGaugeSelect)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.xPauseAutoPatrol)
        Me.Controls.Add(Me.xButton1StopMeasure)
        Me.Controls.Add(Me.xCancel)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.xGaugeStatus)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.xLevelStatus)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmGaugeAccess"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "仪表操作"
        Me.TabControl1.ResumeLayout(False)
        Me.xTabPageWater.ResumeLayout(False)
        Me.xTabPageDensity.ResumeLayout(False)
        Me.xTabPageTem.ResumeLayout(False)
        Me.xTabErrorCode.ResumeLayout(False)
        Me.xTabCommand.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents xGaugeStatus As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents xTabPageWater As System.Windows.Forms.TabPage
    Friend WithEvents xTabPageDensity As System.Windows.Forms.TabPage
    Friend WithEvents xTabPageTem As System.Windows.Forms.TabPage
    Friend WithEvents xTabErrorCode As System.Windows.Forms.TabPage
    Friend WithEvents xCancel As System.Windows.Forms.Button
    Friend WithEvents xTabCommand As System.Windows.Forms.TabPage
    Friend WithEvents xPauseAutoPatrol As System.Windows.Forms.CheckBox
    Friend WithEvents xButton1StopMeasure As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents xHelp As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents xProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents xToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents xWaterMeasure1 As DalnoLix.UCEnrafWaterMeasure
    Friend WithEvents xDensityMeasure1 As DalnoLix.UCEnrafDensityMeasure
    Friend WithEvents xTemMeasure1 As DalnoLix.UCEnrafTemMeasure
    Friend WithEvents xErrorCode1 As DalnoLix.UCEnrafErrorCode
    Friend WithEvents xGaugeSelect As DalnoLix.UCGaugeSelectNoGroup
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents xLevelStatus As System.Windows.Forms.TextBox
    Friend WithEvents xManual As DalnoLix.UCEnrafManualCommand


End Class

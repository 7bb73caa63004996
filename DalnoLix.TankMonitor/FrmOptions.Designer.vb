<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOptions
    Inherits DalnoLix.MaxFormBase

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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.xTabNormal = New System.Windows.Forms.TabPage()
        Me.xNormal = New DalnoLix.TankMonitor.UCNormal()
        Me.xTabDataSave = New System.Windows.Forms.TabPage()
        Me.xDataSave = New DalnoLix.TankMonitor.UCDataSave()
        Me.xPabPageExport = New System.Windows.Forms.TabPage()
        Me.xExportRealReport = New DalnoLix.TankMonitor.UCOptionsExportRealReport()
        Me.xTabPageRemoting = New System.Windows.Forms.TabPage()
        Me.xRemotingRedundancy = New DalnoLix.TankMonitor.UCRemotingRedundancy()
        Me.xTabPageAdvance = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.xLPAnalyzerGroup = New System.Windows.Forms.GroupBox()
        Me.xSoftNotCalcP7 = New System.Windows.Forms.CheckBox()
        Me.xLPAnalyzer = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.xMassVacuum = New System.Windows.Forms.RadioButton()
        Me.xMassInAir = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.xRefTem = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.xWaitCount = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.xSaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.xOK = New System.Windows.Forms.Button()
        Me.xCancel = New System.Windows.Forms.Button()
        Me.xApply = New System.Windows.Forms.Button()
        Me.xToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.xTabNormal.SuspendLayout()
        Me.xTabDataSave.SuspendLayout()
        Me.xPabPageExport.SuspendLayout()
        Me.xTabPageRemoting.SuspendLayout()
        Me.xTabPageAdvance.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.xLPAnalyzerGroup.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.xWaitCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.xTabNormal)
        Me.TabControl1.Controls.Add(Me.xTabDataSave)
        Me.TabControl1.Controls.Add(Me.xPabPageExport)
        Me.TabControl1.Controls.Add(Me.xTabPageRemoting)
        Me.TabControl1.Controls.Add(Me.xTabPageAdvance)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(584, 332)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.Tag = "DalnoLix.TankMonitor.Base.Options.TaskUpdate"
        '
        'xTabNormal
        '
        Me.xTabNormal.Controls.Add(Me.xNormal)
        Me.xTabNormal.Location = New System.Drawing.Point(4, 22)
        Me.xTabNormal.Name = "xTabNormal"
        Me.xTabNormal.Padding = New System.Windows.Forms.Padding(3)
        Me.xTabNormal.Size = New System.Drawing.Size(576, 306)
        Me.xTabNormal.TabIndex = 6
        Me.xTabNormal.Text = "常规"
        Me.xTabNormal.UseVisualStyleBackColor = True
        '
        'xNormal
        '
        Me.xNormal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xNormal.Location = New System.Drawing.Point(3, 3)
        Me.xNormal.mLoaded = False
        Me.xNormal.Name = "xNormal"
        Me.xNormal.Size = New System.Drawing.Size(570, 300)
        Me.xNormal.TabIndex = 0
        '
        'xTabDataSave
        '
        Me.xTabDataSave.Controls.Add(Me.xDataSave)
        Me.xTabDataSave.Location = New System.Drawing.Point(4, 22)
        Me.xTabDataSave.Name = "xTabDataSave"
        Me.xTabDataSave.Size = New System.Drawing.Size(548, 306)
        Me.xTabDataSave.TabIndex = 7
        Me.xTabDataSave.Tag = "DalnoLix.TankMonitor.Base.Options.DataSave"
        Me.xTabDataSave.Text = "数据保存"
        Me.xTabDataSave.UseVisualStyleBackColor = True
        '
        'xDataSave
        '
        Me.xDataSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataSave.Location = New System.Drawing.Point(0, 0)
        Me.xDataSave.mLoaded = False
        Me.xDataSave.Name = "xDataSave"
        Me.xDataSave.Padding = New System.Windows.Forms.Padding(5)
        Me.xDataSave.Size = New System.Drawing.Size(548, 306)
        Me.xDataSave.TabIndex = 0
        '
        'xPabPageExport
        '
        Me.xPabPageExport.Controls.Add(Me.xExportRealReport)
        Me.xPabPageExport.Location = New System.Drawing.Point(4, 22)
        Me.xPabPageExport.Name = "xPabPageExport"
        Me.xPabPageExport.Padding = New System.Windows.Forms.Padding(3)
        Me.xPabPageExport.Size = New System.Drawing.Size(548, 306)
        Me.xPabPageExport.TabIndex = 1
        Me.xPabPageExport.Tag = "DalnoLix.TankMonitor.Base.Options.ReportExportUpdate"
        Me.xPabPageExport.Text = "定时报表输出"
        Me.xPabPageExport.UseVisualStyleBackColor = True
        '
        'xExportRealReport
        '
        Me.xExportRealReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xExportRealReport.Location = New System.Drawing.Point(3, 3)
        Me.xExportRealReport.mLoaded = False
        Me.xExportRealReport.Name = "xExportRealReport"
        Me.xExportRealReport.Size = New System.Drawing.Size(542, 300)
        Me.xExportRealReport.TabIndex = 0
        Me.xExportRealReport.Tag = "DalnoLix.TankMonitor.Base.Options.ReportExportUpdate"
        '
        'xTabPageRemoting
        '
        Me.xTabPageRemoting.Controls.Add(Me.xRemotingRedundancy)
        Me.xTabPageRemoting.Location = New System.Drawing.Point(4, 22)
        Me.xTabPageRemoting.Name = "xTabPageRemoting"
        Me.xTabPageRemoting.Padding = New System.Windows.Forms.Padding(3)
        Me.xTabPageRemoting.Size = New System.Drawing.Size(548, 306)
        Me.xTabPageRemoting.TabIndex = 4
        Me.xTabPageRemoting.Tag = "DalnoLix.TankMonitor.Base.Options.RemotingUpdate"
        Me.xTabPageRemoting.Text = "冗余"
        Me.xTabPageRemoting.UseVisualStyleBackColor = True
        '
        'xRemotingRedundancy
        '
        Me.xRemotingRedundancy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xRemotingRedundancy.Location = New System.Drawing.Point(3, 3)
        Me.xRemotingRedundancy.mLoaded = False
        Me.xRemotingRedundancy.Name = "xRemotingRedundancy"
        Me.xRemotingRedundancy.Size = New System.Drawing.Size(542, 300)
        Me.xRemotingRedundancy.TabIndex = 0
        '
        'xTabPageAdvance
        '
        Me.xTabPageAdvance.Controls.Add(Me.GroupBox1)
        Me.xTabPageAdvance.Controls.Add(Me.GroupBox4)
        Me.xTabPageAdvance.Controls.Add(Me.GroupBox3)
        Me.xTabPageAdvance.Location = New System.Drawing.Point(4, 22)
        Me.xTabPageAdvance.Name = "xTabPageAdvance"
        Me.xTabPageAdvance.Padding = New System.Windows.Forms.Padding(3)
        Me.xTabPageAdvance.Size = New System.Drawing.Size(576, 306)
        Me.xTabPageAdvance.TabIndex = 3
        Me.xTabPageAdvance.Tag = "DalnoLix.TankMonitor.Base.Options.AdvanceUpdate"
        Me.xTabPageAdvance.Text = "高级设置"
        Me.xTabPageAdvance.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.xLPAnalyzerGroup)
        Me.GroupBox1.Controls.Add(Me.xLPAnalyzer)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 164)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(526, 136)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "新功能应用"
        '
        'xLPAnalyzerGroup
        '
        Me.xLPAnalyzerGroup.Controls.Add(Me.xSoftNotCalcP7)
        Me.xLPAnalyzerGroup.Location = New System.Drawing.Point(18, 53)
        Me.xLPAnalyzerGroup.Name = "xLPAnalyzerGroup"
        Me.xLPAnalyzerGroup.Size = New System.Drawing.Size(491, 73)
        Me.xLPAnalyzerGroup.TabIndex = 6
        Me.xLPAnalyzerGroup.TabStop = False
        '
        'xSoftNotCalcP7
        '
        Me.xSoftNotCalcP7.AutoSize = True
        Me.xSoftNotCalcP7.Location = New System.Drawing.Point(23, 20)
        Me.xSoftNotCalcP7.Name = "xSoftNotCalcP7"
        Me.xSoftNotCalcP7.Size = New System.Drawing.Size(252, 16)
        Me.xSoftNotCalcP7.TabIndex = 5
        Me.xSoftNotCalcP7.Text = "P7值不由软件计算，从设备实时采集并保存"
        Me.xSoftNotCalcP7.UseVisualStyleBackColor = True
        '
        'xLPAnalyzer
        '
        Me.xLPAnalyzer.AutoSize = True
        Me.xLPAnalyzer.Location = New System.Drawing.Point(17, 26)
        Me.xLPAnalyzer.Name = "xLPAnalyzer"
        Me.xLPAnalyzer.Size = New System.Drawing.Size(180, 16)
        Me.xLPAnalyzer.TabIndex = 3
        Me.xLPAnalyzer.Text = "启用Hims密度分析优化与修正"
        Me.xLPAnalyzer.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Panel1)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.xRefTem)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 70)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(526, 84)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "计量参数"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.xMassVacuum)
        Me.Panel1.Controls.Add(Me.xMassInAir)
        Me.Panel1.Location = New System.Drawing.Point(131, 47)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(213, 30)
        Me.Panel1.TabIndex = 4
        '
        'xMassVacuum
        '
        Me.xMassVacuum.AutoSize = True
        Me.xMassVacuum.Location = New System.Drawing.Point(105, 3)
        Me.xMassVacuum.Name = "xMassVacuum"
        Me.xMassVacuum.Size = New System.Drawing.Size(83, 16)
        Me.xMassVacuum.TabIndex = 6
        Me.xMassVacuum.Text = "真空中质量"
        Me.xMassVacuum.UseVisualStyleBackColor = True
        '
        'xMassInAir
        '
        Me.xMassInAir.AutoSize = True
        Me.xMassInAir.Checked = True
        Me.xMassInAir.Location = New System.Drawing.Point(4, 3)
        Me.xMassInAir.Name = "xMassInAir"
        Me.xMassInAir.Size = New System.Drawing.Size(83, 16)
        Me.xMassInAir.TabIndex = 5
        Me.xMassInAir.TabStop = True
        Me.xMassInAir.Text = "空气中质量"
        Me.xMassInAir.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "主要参考质量"
        '
        'xRefTem
        '
        Me.xRefTem.AutoSize = True
        Me.xRefTem.Checked = True
        Me.xRefTem.Location = New System.Drawing.Point(135, 25)
        Me.xRefTem.Name = "xRefTem"
        Me.xRefTem.Size = New System.Drawing.Size(47, 16)
        Me.xRefTem.TabIndex = 3
        Me.xRefTem.TabStop = True
        Me.xRefTem.Text = "20℃"
        Me.xRefTem.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "标准参考温度"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.xWaitCount)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 7)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(526, 53)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "通信参数"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(242, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 12)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "范围:10-600"
        '
        'xWaitCount
        '
        Me.xWaitCount.Location = New System.Drawing.Point(147, 20)
        Me.xWaitCount.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.xWaitCount.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.xWaitCount.Name = "xWaitCount"
        Me.xWaitCount.Size = New System.Drawing.Size(76, 21)
        Me.xWaitCount.TabIndex = 1
        Me.xToolTip1.SetToolTip(Me.xWaitCount, "超过此设定时间,没有通讯,系统才会发送通讯中断报警")
        Me.xWaitCount.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "CIU通讯超时（秒）："
        '
        'xOK
        '
        Me.xOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xOK.Location = New System.Drawing.Point(397, 351)
        Me.xOK.Name = "xOK"
        Me.xOK.Size = New System.Drawing.Size(75, 29)
        Me.xOK.TabIndex = 1
        Me.xOK.Text = "确定"
        Me.xOK.UseVisualStyleBackColor = True
        '
        'xCancel
        '
        Me.xCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.xCancel.Location = New System.Drawing.Point(479, 351)
        Me.xCancel.Name = "xCancel"
        Me.xCancel.Size = New System.Drawing.Size(75, 29)
        Me.xCancel.TabIndex = 2
        Me.xCancel.Text = "取消"
        Me.xCancel.UseVisualStyleBackColor = True
        '
        'xApply
        '
        Me.xApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xApply.Location = New System.Drawing.Point(316, 351)
        Me.xApply.Name = "xApply"
        Me.xApply.Size = New System.Drawing.Size(75, 29)
        Me.xApply.TabIndex = 3
        Me.xApply.Text = "应用"
        Me.xApply.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(350, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "<-将作为帐面核算依据"
        '
        'FrmOptions
        '
        Me.AcceptButton = Me.xApply
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.xCancel
        Me.ClientSize = New System.Drawing.Size(584, 401)
        Me.Controls.Add(Me.xApply)
        Me.Controls.Add(Me.xCancel)
        Me.Controls.Add(Me.xOK)
        Me.Controls.Add(Me.TabControl1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOptions"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "罐监控设置,部份设置更改后在系统下次启动时才会生效"
        Me.TabControl1.ResumeLayout(False)
        Me.xTabNormal.ResumeLayout(False)
        Me.xTabDataSave.ResumeLayout(False)
        Me.xPabPageExport.ResumeLayout(False)
        Me.xTabPageRemoting.ResumeLayout(False)
        Me.xTabPageAdvance.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.xLPAnalyzerGroup.ResumeLayout(False)
        Me.xLPAnalyzerGroup.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.xWaitCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents xPabPageExport As System.Windows.Forms.TabPage
    Friend WithEvents xSaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents xOK As System.Windows.Forms.Button
    Friend WithEvents xCancel As System.Windows.Forms.Button
    Friend WithEvents xApply As System.Windows.Forms.Button
    Friend WithEvents xTabPageAdvance As System.Windows.Forms.TabPage
    Friend WithEvents xWaitCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents xTabPageRemoting As System.Windows.Forms.TabPage
    Friend WithEvents xExportRealReport As DalnoLix.TankMonitor.UCOptionsExportRealReport
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents xRefTem As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xMassVacuum As System.Windows.Forms.RadioButton
    Friend WithEvents xMassInAir As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents xRemotingRedundancy As DalnoLix.TankMonitor.UCRemotingRedundancy
    Friend WithEvents xTabNormal As System.Windows.Forms.TabPage
    Friend WithEvents xNormal As DalnoLix.TankMonitor.UCNormal
    Friend WithEvents xTabDataSave As System.Windows.Forms.TabPage
    Friend WithEvents xDataSave As DalnoLix.TankMonitor.UCDataSave
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents xToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents xLPAnalyzer As System.Windows.Forms.CheckBox
    Friend WithEvents xLPAnalyzerGroup As System.Windows.Forms.GroupBox
    Friend WithEvents xSoftNotCalcP7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMTankTaskRemind
    Inherits MaxFormBase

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
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.xPlaySound = New System.Windows.Forms.Button()
        Me.xButtonFile = New System.Windows.Forms.Button()
        Me.xSoundFile = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.xSoundPlayRepeatNumber = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.xSoundPlayRepeat3 = New System.Windows.Forms.RadioButton()
        Me.xSoundPlayRepeat2 = New System.Windows.Forms.RadioButton()
        Me.xSoundPlayRepeat1 = New System.Windows.Forms.RadioButton()
        Me.xOK = New DevComponents.DotNetBar.ButtonX()
        Me.xCancel = New DevComponents.DotNetBar.ButtonX()
        Me.xOpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.xExpectedLevel = New System.Windows.Forms.NumericUpDown()
        Me.xLevelSurge = New System.Windows.Forms.NumericUpDown()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.xExpectedType = New DevComponents.DotNetBar.TabControl()
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xByLevel = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel()
        Me.xExpectedTOV = New DevComponents.DotNetBar.LabelX()
        Me.xNowTOV = New DevComponents.DotNetBar.LabelX()
        Me.xTOVSurge = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.xTaskTOV = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.xByVolume = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.GroupBox2.SuspendLayout()
        CType(Me.xSoundPlayRepeatNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xExpectedLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xLevelSurge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xExpectedType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xExpectedType.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        Me.TabControlPanel2.SuspendLayout()
        CType(Me.xTOVSurge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xTaskTOV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.xPlaySound)
        Me.GroupBox2.Controls.Add(Me.xButtonFile)
        Me.GroupBox2.Controls.Add(Me.xSoundFile)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.xSoundPlayRepeatNumber)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.xSoundPlayRepeat3)
        Me.GroupBox2.Controls.Add(Me.xSoundPlayRepeat2)
        Me.GroupBox2.Controls.Add(Me.xSoundPlayRepeat1)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 165)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(548, 100)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "提醒声音设置"
        '
        'xPlaySound
        '
        Me.xPlaySound.Location = New System.Drawing.Point(485, 63)
        Me.xPlaySound.Name = "xPlaySound"
        Me.xPlaySound.Size = New System.Drawing.Size(58, 23)
        Me.xPlaySound.TabIndex = 8
        Me.xPlaySound.Text = "试听"
        Me.xPlaySound.UseVisualStyleBackColor = True
        '
        'xButtonFile
        '
        Me.xButtonFile.Location = New System.Drawing.Point(427, 63)
        Me.xButtonFile.Name = "xButtonFile"
        Me.xButtonFile.Size = New System.Drawing.Size(58, 23)
        Me.xButtonFile.TabIndex = 7
        Me.xButtonFile.Text = "浏览"
        Me.xButtonFile.UseVisualStyleBackColor = True
        '
        'xSoundFile
        '
        Me.xSoundFile.Location = New System.Drawing.Point(78, 63)
        Me.xSoundFile.Name = "xSoundFile"
        Me.xSoundFile.Size = New System.Drawing.Size(349, 21)
        Me.xSoundFile.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 67)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "声音文件"
        '
        'xSoundPlayRepeatNumber
        '
        Me.xSoundPlayRepeatNumber.Location = New System.Drawing.Point(452, 28)
        Me.xSoundPlayRepeatNumber.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.xSoundPlayRepeatNumber.Name = "xSoundPlayRepeatNumber"
        Me.xSoundPlayRepeatNumber.Size = New System.Drawing.Size(70, 21)
        Me.xSoundPlayRepeatNumber.TabIndex = 4
        Me.xSoundPlayRepeatNumber.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(392, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "播放次数"
        '
        'xSoundPlayRepeat3
        '
        Me.xSoundPlayRepeat3.AutoSize = True
        Me.xSoundPlayRepeat3.Location = New System.Drawing.Point(265, 30)
        Me.xSoundPlayRepeat3.Name = "xSoundPlayRepeat3"
        Me.xSoundPlayRepeat3.Size = New System.Drawing.Size(95, 16)
        Me.xSoundPlayRepeat3.TabIndex = 2
        Me.xSoundPlayRepeat3.Text = "播放指定次数"
        Me.xSoundPlayRepeat3.UseVisualStyleBackColor = True
        '
        'xSoundPlayRepeat2
        '
        Me.xSoundPlayRepeat2.AutoSize = True
        Me.xSoundPlayRepeat2.Location = New System.Drawing.Point(145, 30)
        Me.xSoundPlayRepeat2.Name = "xSoundPlayRepeat2"
        Me.xSoundPlayRepeat2.Size = New System.Drawing.Size(95, 16)
        Me.xSoundPlayRepeat2.TabIndex = 1
        Me.xSoundPlayRepeat2.Text = "循环播放声音"
        Me.xSoundPlayRepeat2.UseVisualStyleBackColor = True
        '
        'xSoundPlayRepeat1
        '
        Me.xSoundPlayRepeat1.AutoSize = True
        Me.xSoundPlayRepeat1.Checked = True
        Me.xSoundPlayRepeat1.Location = New System.Drawing.Point(23, 30)
        Me.xSoundPlayRepeat1.Name = "xSoundPlayRepeat1"
        Me.xSoundPlayRepeat1.Size = New System.Drawing.Size(107, 16)
        Me.xSoundPlayRepeat1.TabIndex = 0
        Me.xSoundPlayRepeat1.TabStop = True
        Me.xSoundPlayRepeat1.Text = "不播放报警声音"
        Me.xSoundPlayRepeat1.UseVisualStyleBackColor = True
        '
        'xOK
        '
        Me.xOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xOK.Location = New System.Drawing.Point(294, 271)
        Me.xOK.Name = "xOK"
        Me.xOK.Size = New System.Drawing.Size(106, 34)
        Me.xOK.TabIndex = 5
        Me.xOK.Text = "确定"
        '
        'xCancel
        '
        Me.xCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.xCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.xCancel.Location = New System.Drawing.Point(421, 271)
        Me.xCancel.Name = "xCancel"
        Me.xCancel.Size = New System.Drawing.Size(106, 34)
        Me.xCancel.TabIndex = 6
        Me.xCancel.Text = "取消"
        '
        'xOpenFileDialog
        '
        Me.xOpenFileDialog.FileName = "选择报警声音"
        Me.xOpenFileDialog.Filter = "声音文件|*.wav|所有文件|*.*"
        '
        'xExpectedLevel
        '
        Me.xExpectedLevel.Location = New System.Drawing.Point(157, 23)
        Me.xExpectedLevel.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.xExpectedLevel.Name = "xExpectedLevel"
        Me.xExpectedLevel.Size = New System.Drawing.Size(96, 21)
        Me.xExpectedLevel.TabIndex = 7
        '
        'xLevelSurge
        '
        Me.xLevelSurge.Location = New System.Drawing.Point(375, 23)
        Me.xLevelSurge.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.xLevelSurge.Name = "xLevelSurge"
        Me.xLevelSurge.Size = New System.Drawing.Size(110, 21)
        Me.xLevelSurge.TabIndex = 8
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX3.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.LabelX3.Location = New System.Drawing.Point(0, 0)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(590, 40)
        Me.LabelX3.TabIndex = 9
        Me.LabelX3.Text = "温馨提醒:预计时间是根据流速计算,所以并不精确,仅供参考"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'xExpectedType
        '
        Me.xExpectedType.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.xExpectedType.CanReorderTabs = True
        Me.xExpectedType.Controls.Add(Me.TabControlPanel1)
        Me.xExpectedType.Controls.Add(Me.TabControlPanel2)
        Me.xExpectedType.Location = New System.Drawing.Point(0, 46)
        Me.xExpectedType.Name = "xExpectedType"
        Me.xExpectedType.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.xExpectedType.SelectedTabIndex = 0
        Me.xExpectedType.Size = New System.Drawing.Size(548, 113)
        Me.xExpectedType.Style = DevComponents.DotNetBar.eTabStripStyle.Office2007Document
        Me.xExpectedType.TabIndex = 10
        Me.xExpectedType.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.xExpectedType.Tabs.Add(Me.xByLevel)
        Me.xExpectedType.Tabs.Add(Me.xByVolume)
        Me.xExpectedType.Text = "TabControl1"
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.Controls.Add(Me.Label2)
        Me.TabControlPanel1.Controls.Add(Me.Label1)
        Me.TabControlPanel1.Controls.Add(Me.xExpectedLevel)
        Me.TabControlPanel1.Controls.Add(Me.xLevelSurge)
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 25)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel1.Size = New System.Drawing.Size(548, 88)
        Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.White
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.Style.GradientAngle = 90
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.xByLevel
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(262, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 12)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "报警提前量(mm)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 12)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "预计作业目标液位(mm)"
        '
        'xByLevel
        '
        Me.xByLevel.AttachedControl = Me.TabControlPanel1
        Me.xByLevel.Name = "xByLevel"
        Me.xByLevel.Text = "按液位预警"
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.Controls.Add(Me.xExpectedTOV)
        Me.TabControlPanel2.Controls.Add(Me.xNowTOV)
        Me.TabControlPanel2.Controls.Add(Me.xTOVSurge)
        Me.TabControlPanel2.Controls.Add(Me.Label6)
        Me.TabControlPanel2.Controls.Add(Me.Label5)
        Me.TabControlPanel2.Controls.Add(Me.xTaskTOV)
        Me.TabControlPanel2.Controls.Add(Me.Label4)
        Me.TabControlPanel2.Controls.Add(Me.Label3)
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(0, 25)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel2.Size = New System.Drawing.Size(548, 88)
        Me.TabControlPanel2.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TabControlPanel2.Style.BackColor2.Color = System.Drawing.Color.White
        Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel2.Style.GradientAngle = 90
        Me.TabControlPanel2.TabIndex = 2
        Me.TabControlPanel2.TabItem = Me.xByVolume
        '
        'xExpectedTOV
        '
        Me.xExpectedTOV.BackColor = System.Drawing.Color.Transparent
        Me.xExpectedTOV.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xExpectedTOV.Location = New System.Drawing.Point(113, 48)
        Me.xExpectedTOV.Name = "xExpectedTOV"
        Me.xExpectedTOV.Size = New System.Drawing.Size(121, 17)
        Me.xExpectedTOV.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xExpectedTOV.TabIndex = 16
        Me.xExpectedTOV.Text = "0.0"
        '
        'xNowTOV
        '
        Me.xNowTOV.BackColor = System.Drawing.Color.Transparent
        Me.xNowTOV.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xNowTOV.Location = New System.Drawing.Point(113, 19)
        Me.xNowTOV.Name = "xNowTOV"
        Me.xNowTOV.Size = New System.Drawing.Size(122, 20)
        Me.xNowTOV.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xNowTOV.TabIndex = 15
        Me.xNowTOV.Text = "0.0"
        '
        'xTOVSurge
        '
        Me.xTOVSurge.DecimalPlaces = 3
        Me.xTOVSurge.Location = New System.Drawing.Point(361, 48)
        Me.xTOVSurge.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.xTOVSurge.Name = "xTOVSurge"
        Me.xTOVSurge.Size = New System.Drawing.Size(120, 21)
        Me.xTOVSurge.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(254, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 12)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "提前报警量(m3)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(21, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 12)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "目标体积(m3)"
        '
        'xTaskTOV
        '
        Me.xTaskTOV.DecimalPlaces = 3
        Me.xTaskTOV.Location = New System.Drawing.Point(361, 19)
        Me.xTaskTOV.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.xTaskTOV.Name = "xTaskTOV"
        Me.xTaskTOV.Size = New System.Drawing.Size(120, 21)
        Me.xTaskTOV.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(254, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "作业体积(m3)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(21, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "当前体积(m3)"
        '
        'xByVolume
        '
        Me.xByVolume.AttachedControl = Me.TabControlPanel2
        Me.xByVolume.Name = "xByVolume"
        Me.xByVolume.Text = "按体积预警"
        '
        'FMTankTaskRemind
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(590, 333)
        Me.Controls.Add(Me.xExpectedType)
        Me.Controls.Add(Me.LabelX3)
        Me.Controls.Add(Me.xCancel)
        Me.Controls.Add(Me.xOK)
        Me.Controls.Add(Me.GroupBox2)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMTankTaskRemind"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "作业提醒设置"
        Me.TopMost = True
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.xSoundPlayRepeatNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xExpectedLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xLevelSurge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xExpectedType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xExpectedType.ResumeLayout(False)
        Me.TabControlPanel1.ResumeLayout(False)
        Me.TabControlPanel1.PerformLayout()
        Me.TabControlPanel2.ResumeLayout(False)
        Me.TabControlPanel2.PerformLayout()
        CType(Me.xTOVSurge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xTaskTOV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents xPlaySound As Button
    Friend WithEvents xButtonFile As Button
    Friend WithEvents xSoundFile As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents xSoundPlayRepeatNumber As NumericUpDown
    Friend WithEvents Label8 As Label
    Friend WithEvents xSoundPlayRepeat3 As RadioButton
    Friend WithEvents xSoundPlayRepeat2 As RadioButton
    Friend WithEvents xSoundPlayRepeat1 As RadioButton
    Friend WithEvents xOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xOpenFileDialog As OpenFileDialog
    Friend WithEvents xExpectedLevel As NumericUpDown
    Friend WithEvents xLevelSurge As NumericUpDown
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xExpectedType As DevComponents.DotNetBar.TabControl
    Friend WithEvents TabControlPanel1 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents xByLevel As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel2 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents xTOVSurge As NumericUpDown
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents xTaskTOV As NumericUpDown
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents xByVolume As DevComponents.DotNetBar.TabItem
    Friend WithEvents xExpectedTOV As DevComponents.DotNetBar.LabelX
    Friend WithEvents xNowTOV As DevComponents.DotNetBar.LabelX
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBaseAlertModify
    Inherits DevComponents.DotNetBar.OfficeForm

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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.xButtonOK = New System.Windows.Forms.Button()
        Me.xButtonCancel = New System.Windows.Forms.Button()
        Me.xClearTempAlertValue = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.xAlertValueWave = New DevComponents.Editors.DoubleInput()
        Me.xNumericUpDownAlertValue = New DevComponents.Editors.DoubleInput()
        Me.xComboBoxTank = New System.Windows.Forms.ComboBox()
        Me.xAlertContent = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.xComboBoxAlertType = New System.Windows.Forms.ComboBox()
        Me.xAlertSubject = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.xComboBoxAlertEntity = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.xEnableDynamicByAirPressure = New System.Windows.Forms.CheckBox()
        Me.xAutoReply = New System.Windows.Forms.CheckBox()
        Me.xDisableOperationInWork = New System.Windows.Forms.CheckBox()
        Me.xDisableOperatorCloseSound = New System.Windows.Forms.CheckBox()
        Me.xEnableTempChangeAlertValue = New System.Windows.Forms.CheckBox()
        Me.xEnabled = New System.Windows.Forms.CheckBox()
        Me.xOpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.xBalloon = New DevComponents.DotNetBar.BalloonTip()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.xAlertValueWave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xNumericUpDownAlertValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.xSoundPlayRepeatNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.xButtonOK, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.xButtonCancel, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(371, 434)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(176, 40)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'xButtonOK
        '
        Me.xButtonOK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.xButtonOK.Location = New System.Drawing.Point(10, 4)
        Me.xButtonOK.Name = "xButtonOK"
        Me.xButtonOK.Size = New System.Drawing.Size(67, 31)
        Me.xButtonOK.TabIndex = 0
        Me.xButtonOK.Text = "确定"
        '
        'xButtonCancel
        '
        Me.xButtonCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.xButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.xButtonCancel.Location = New System.Drawing.Point(98, 4)
        Me.xButtonCancel.Name = "xButtonCancel"
        Me.xButtonCancel.Size = New System.Drawing.Size(67, 31)
        Me.xButtonCancel.TabIndex = 1
        Me.xButtonCancel.Text = "取消"
        '
        'xClearTempAlertValue
        '
        Me.xClearTempAlertValue.Location = New System.Drawing.Point(205, 438)
        Me.xClearTempAlertValue.Name = "xClearTempAlertValue"
        Me.xClearTempAlertValue.Size = New System.Drawing.Size(111, 31)
        Me.xClearTempAlertValue.TabIndex = 9
        Me.xClearTempAlertValue.Text = "清除临时报警值"
        Me.xClearTempAlertValue.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.xAlertValueWave)
        Me.GroupBox1.Controls.Add(Me.xNumericUpDownAlertValue)
        Me.GroupBox1.Controls.Add(Me.xComboBoxTank)
        Me.GroupBox1.Controls.Add(Me.xAlertContent)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.xComboBoxAlertType)
        Me.GroupBox1.Controls.Add(Me.xAlertSubject)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.xComboBoxAlertEntity)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(548, 206)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "报警项设置"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(447, 91)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "(秒)"
        '
        'xAlertValueWave
        '
        '
        '
        '
        Me.xAlertValueWave.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xAlertValueWave.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBalloon.SetBalloonCaption(Me.xAlertValueWave, "波动滞后值设置提醒")
        Me.xBalloon.SetBalloonText(Me.xAlertValueWave, "在设置的时间段内一直超过报警值，才会产生报警，如在滞后时间内并没有连续达到报警值，并不会产生报警")
        Me.xAlertValueWave.DisplayFormat = "F"
        Me.xAlertValueWave.Increment = 1.0R
        Me.xAlertValueWave.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.xAlertValueWave.Location = New System.Drawing.Point(364, 89)
        Me.xAlertValueWave.Name = "xAlertValueWave"
        Me.xAlertValueWave.ShowUpDown = True
        Me.xAlertValueWave.Size = New System.Drawing.Size(77, 21)
        Me.xAlertValueWave.TabIndex = 16
        '
        'xNumericUpDownAlertValue
        '
        '
        '
        '
        Me.xNumericUpDownAlertValue.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xNumericUpDownAlertValue.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xBalloon.SetBalloonCaption(Me.xNumericUpDownAlertValue, "报警值设置提醒")
        Me.xBalloon.SetBalloonText(Me.xNumericUpDownAlertValue, Nothing)
        Me.xNumericUpDownAlertValue.DisplayFormat = "F"
        Me.xNumericUpDownAlertValue.Increment = 1.0R
        Me.xNumericUpDownAlertValue.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.xNumericUpDownAlertValue.Location = New System.Drawing.Point(84, 87)
        Me.xNumericUpDownAlertValue.Name = "xNumericUpDownAlertValue"
        Me.xNumericUpDownAlertValue.ShowUpDown = True
        Me.xNumericUpDownAlertValue.Size = New System.Drawing.Size(92, 21)
        Me.xNumericUpDownAlertValue.TabIndex = 15
        '
        'xComboBoxTank
        '
        Me.xComboBoxTank.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.xComboBoxTank.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.xComboBoxTank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xComboBoxTank.FormattingEnabled = True
        Me.xComboBoxTank.Location = New System.Drawing.Point(84, 21)
        Me.xComboBoxTank.Name = "xComboBoxTank"
        Me.xComboBoxTank.Size = New System.Drawing.Size(153, 20)
        Me.xComboBoxTank.TabIndex = 14
        '
        'xAlertContent
        '
        Me.xAlertContent.Location = New System.Drawing.Point(23, 145)
        Me.xAlertContent.MaxLength = 250
        Me.xAlertContent.Multiline = True
        Me.xAlertContent.Name = "xAlertContent"
        Me.xAlertContent.Size = New System.Drawing.Size(511, 45)
        Me.xAlertContent.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(21, 124)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(173, 12)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "报警详细说明和报警的处理办法"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(281, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "波动滞后时间"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 91)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "报警值"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(281, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "报警主题"
        '
        'xComboBoxAlertType
        '
        Me.xComboBoxAlertType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xComboBoxAlertType.FormattingEnabled = True
        Me.xComboBoxAlertType.Location = New System.Drawing.Point(84, 54)
        Me.xComboBoxAlertType.Name = "xComboBoxAlertType"
        Me.xComboBoxAlertType.Size = New System.Drawing.Size(153, 20)
        Me.xComboBoxAlertType.TabIndex = 6
        '
        'xAlertSubject
        '
        Me.xAlertSubject.Location = New System.Drawing.Point(364, 54)
        Me.xAlertSubject.MaxLength = 100
        Me.xAlertSubject.Name = "xAlertSubject"
        Me.xAlertSubject.Size = New System.Drawing.Size(170, 21)
        Me.xAlertSubject.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "报警类型"
        '
        'xComboBoxAlertEntity
        '
        Me.xComboBoxAlertEntity.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.xComboBoxAlertEntity.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.xComboBoxAlertEntity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xComboBoxAlertEntity.FormattingEnabled = True
        Me.xComboBoxAlertEntity.Location = New System.Drawing.Point(364, 21)
        Me.xComboBoxAlertEntity.Name = "xComboBoxAlertEntity"
        Me.xComboBoxAlertEntity.Size = New System.Drawing.Size(170, 20)
        Me.xComboBoxAlertEntity.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(281, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "报警项"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "罐名："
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
        Me.GroupBox2.Location = New System.Drawing.Point(7, 228)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(548, 100)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "报警声音设置"
        '
        'xPlaySound
        '
        Me.xPlaySound.Location = New System.Drawing.Point(485, 60)
        Me.xPlaySound.Name = "xPlaySound"
        Me.xPlaySound.Size = New System.Drawing.Size(58, 29)
        Me.xPlaySound.TabIndex = 8
        Me.xPlaySound.Text = "试听"
        Me.xPlaySound.UseVisualStyleBackColor = True
        '
        'xButtonFile
        '
        Me.xButtonFile.Location = New System.Drawing.Point(427, 60)
        Me.xButtonFile.Name = "xButtonFile"
        Me.xButtonFile.Size = New System.Drawing.Size(58, 29)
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
        Me.xSoundPlayRepeat3.Checked = True
        Me.xSoundPlayRepeat3.Location = New System.Drawing.Point(265, 30)
        Me.xSoundPlayRepeat3.Name = "xSoundPlayRepeat3"
        Me.xSoundPlayRepeat3.Size = New System.Drawing.Size(95, 16)
        Me.xSoundPlayRepeat3.TabIndex = 2
        Me.xSoundPlayRepeat3.TabStop = True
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
        Me.xSoundPlayRepeat1.Location = New System.Drawing.Point(23, 30)
        Me.xSoundPlayRepeat1.Name = "xSoundPlayRepeat1"
        Me.xSoundPlayRepeat1.Size = New System.Drawing.Size(107, 16)
        Me.xSoundPlayRepeat1.TabIndex = 0
        Me.xSoundPlayRepeat1.Text = "不播放报警声音"
        Me.xSoundPlayRepeat1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.xEnableDynamicByAirPressure)
        Me.GroupBox3.Controls.Add(Me.xAutoReply)
        Me.GroupBox3.Controls.Add(Me.xDisableOperationInWork)
        Me.GroupBox3.Controls.Add(Me.xDisableOperatorCloseSound)
        Me.GroupBox3.Controls.Add(Me.xEnableTempChangeAlertValue)
        Me.GroupBox3.Controls.Add(Me.xEnabled)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 341)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(548, 80)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "附加选择项"
        '
        'xEnableDynamicByAirPressure
        '
        Me.xEnableDynamicByAirPressure.AutoSize = True
        Me.xEnableDynamicByAirPressure.ForeColor = System.Drawing.SystemColors.Desktop
        Me.xEnableDynamicByAirPressure.Location = New System.Drawing.Point(348, 21)
        Me.xEnableDynamicByAirPressure.Name = "xEnableDynamicByAirPressure"
        Me.xEnableDynamicByAirPressure.Size = New System.Drawing.Size(156, 16)
        Me.xEnableDynamicByAirPressure.TabIndex = 5
        Me.xEnableDynamicByAirPressure.Text = "报警值自动随大气压浮动"
        Me.ToolTip1.SetToolTip(Me.xEnableDynamicByAirPressure, "临时调整报警值后，系统将按临时报警值来触发报警，等回到临时报警值之前的值后，临时报警将自动取消")
        Me.xEnableDynamicByAirPressure.UseVisualStyleBackColor = True
        '
        'xAutoReply
        '
        Me.xAutoReply.AutoSize = True
        Me.xAutoReply.Checked = True
        Me.xAutoReply.CheckState = System.Windows.Forms.CheckState.Checked
        Me.xAutoReply.ForeColor = System.Drawing.SystemColors.Desktop
        Me.xAutoReply.Location = New System.Drawing.Point(25, 54)
        Me.xAutoReply.Name = "xAutoReply"
        Me.xAutoReply.Size = New System.Drawing.Size(132, 16)
        Me.xAutoReply.TabIndex = 1
        Me.xAutoReply.Text = "警告解除，自动处理"
        Me.ToolTip1.SetToolTip(Me.xAutoReply, "当报警源已解除时，报警自动完成,不需要人工处理为完成")
        Me.xAutoReply.UseVisualStyleBackColor = True
        '
        'xDisableOperationInWork
        '
        Me.xDisableOperationInWork.AutoSize = True
        Me.xDisableOperationInWork.ForeColor = System.Drawing.SystemColors.Desktop
        Me.xDisableOperationInWork.Location = New System.Drawing.Point(349, 54)
        Me.xDisableOperationInWork.Name = "xDisableOperationInWork"
        Me.xDisableOperationInWork.Size = New System.Drawing.Size(144, 16)
        Me.xDisableOperationInWork.TabIndex = 4
        Me.xDisableOperationInWork.Text = "正在作业时不允许处理"
        Me.ToolTip1.SetToolTip(Me.xDisableOperationInWork, "临时调整报警值后，系统将按临时报警值来触发报警，等回到临时报警值之前的值后，临时报警将自动取消")
        Me.xDisableOperationInWork.UseVisualStyleBackColor = True
        Me.xDisableOperationInWork.Visible = False
        '
        'xDisableOperatorCloseSound
        '
        Me.xDisableOperatorCloseSound.AutoSize = True
        Me.xDisableOperatorCloseSound.Location = New System.Drawing.Point(177, 21)
        Me.xDisableOperatorCloseSound.Name = "xDisableOperatorCloseSound"
        Me.xDisableOperatorCloseSound.Size = New System.Drawing.Size(120, 16)
        Me.xDisableOperatorCloseSound.TabIndex = 3
        Me.xDisableOperatorCloseSound.Text = "不允许操作员消音"
        Me.xDisableOperatorCloseSound.UseVisualStyleBackColor = True
        '
        'xEnableTempChangeAlertValue
        '
        Me.xEnableTempChangeAlertValue.AutoSize = True
        Me.xEnableTempChangeAlertValue.ForeColor = System.Drawing.SystemColors.Desktop
        Me.xEnableTempChangeAlertValue.Location = New System.Drawing.Point(177, 54)
        Me.xEnableTempChangeAlertValue.Name = "xEnableTempChangeAlertValue"
        Me.xEnableTempChangeAlertValue.Size = New System.Drawing.Size(132, 16)
        Me.xEnableTempChangeAlertValue.TabIndex = 2
        Me.xEnableTempChangeAlertValue.Text = "允许临时调整报警值"
        Me.ToolTip1.SetToolTip(Me.xEnableTempChangeAlertValue, "临时调整报警值后，系统将按临时报警值来触发报警，等回到临时报警值之前的值后，临时报警将自动取消")
        Me.xEnableTempChangeAlertValue.UseVisualStyleBackColor = True
        '
        'xEnabled
        '
        Me.xEnabled.AutoSize = True
        Me.xEnabled.Checked = True
        Me.xEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.xEnabled.Location = New System.Drawing.Point(25, 21)
        Me.xEnabled.Name = "xEnabled"
        Me.xEnabled.Size = New System.Drawing.Size(108, 16)
        Me.xEnabled.TabIndex = 0
        Me.xEnabled.Text = "启用此报警设置"
        Me.xEnabled.UseVisualStyleBackColor = True
        '
        'xOpenFileDialog
        '
        Me.xOpenFileDialog.FileName = "选择报警声音"
        Me.xOpenFileDialog.Filter = "声音文件|*.wav|所有文件|*.*"
        '
        'xBalloon
        '
        Me.xBalloon.AlertAnimation = DevComponents.DotNetBar.eAlertAnimation.TopToBottom
        Me.xBalloon.AutoCloseTimeOut = 30
        Me.xBalloon.Enabled = False
        Me.xBalloon.Style = DevComponents.DotNetBar.eBallonStyle.Office2007Alert
        '
        'FrmBaseAlertModify
        '
        Me.AcceptButton = Me.xButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.xButtonCancel
        Me.ClientSize = New System.Drawing.Size(559, 478)
        Me.Controls.Add(Me.xClearTempAlertValue)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmBaseAlertModify"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "报警项设置"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.xAlertValueWave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xNumericUpDownAlertValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.xSoundPlayRepeatNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents xButtonOK As System.Windows.Forms.Button
    Friend WithEvents xButtonCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents xComboBoxAlertType As System.Windows.Forms.ComboBox
    Friend WithEvents xAlertSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents xComboBoxAlertEntity As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xAlertContent As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents xButtonFile As System.Windows.Forms.Button
    Friend WithEvents xSoundFile As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents xSoundPlayRepeatNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents xSoundPlayRepeat3 As System.Windows.Forms.RadioButton
    Friend WithEvents xSoundPlayRepeat2 As System.Windows.Forms.RadioButton
    Friend WithEvents xSoundPlayRepeat1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents xAutoReply As System.Windows.Forms.CheckBox
    Friend WithEvents xEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents xComboBoxTank As System.Windows.Forms.ComboBox
    Friend WithEvents xOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents xPlaySound As System.Windows.Forms.Button
    Friend WithEvents xNumericUpDownAlertValue As DevComponents.Editors.DoubleInput
    Friend WithEvents xAlertValueWave As DevComponents.Editors.DoubleInput
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents xBalloon As DevComponents.DotNetBar.BalloonTip
    Friend WithEvents xDisableOperatorCloseSound As System.Windows.Forms.CheckBox
    Friend WithEvents xClearTempAlertValue As Button
    Friend WithEvents xDisableOperationInWork As CheckBox
    Friend WithEvents xEnableDynamicByAirPressure As System.Windows.Forms.CheckBox
    Friend WithEvents xEnableTempChangeAlertValue As System.Windows.Forms.CheckBox
End Class

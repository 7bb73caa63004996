<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgMeterConfigModify
    Inherits DevComponents.DotNetBar.Office2007Form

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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.xOK_Button = New System.Windows.Forms.Button()
        Me.xCancel_Button = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.xComboBoxTank = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.xNumericUpDownAddress = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.xComboBoxState = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.xTextBoxRemark = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.xGaugeClass = New System.Windows.Forms.ComboBox()
        Me.xCOMM = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.xGaugeDuty = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xGaugeName = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.xAsDeviceAddress = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.xLevelCorrection = New DevComponents.Editors.IntegerInput()
        Me.xHideGauge = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.xNumericUpDownAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xLevelCorrection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.xOK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.xCancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(262, 215)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(167, 41)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'xOK_Button
        '
        Me.xOK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.xOK_Button.Enabled = False
        Me.xOK_Button.Location = New System.Drawing.Point(4, 6)
        Me.xOK_Button.Name = "xOK_Button"
        Me.xOK_Button.Size = New System.Drawing.Size(75, 29)
        Me.xOK_Button.TabIndex = 0
        Me.xOK_Button.Text = "确定"
        '
        'xCancel_Button
        '
        Me.xCancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.xCancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.xCancel_Button.Location = New System.Drawing.Point(87, 6)
        Me.xCancel_Button.Name = "xCancel_Button"
        Me.xCancel_Button.Size = New System.Drawing.Size(75, 29)
        Me.xCancel_Button.TabIndex = 1
        Me.xCancel_Button.Text = "取消"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(225, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "安装罐号："
        '
        'xComboBoxTank
        '
        Me.xComboBoxTank.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.xComboBoxTank.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.xComboBoxTank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xComboBoxTank.FormattingEnabled = True
        Me.xComboBoxTank.Location = New System.Drawing.Point(293, 46)
        Me.xComboBoxTank.Name = "xComboBoxTank"
        Me.xComboBoxTank.Size = New System.Drawing.Size(121, 20)
        Me.xComboBoxTank.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "仪表地址："
        '
        'xNumericUpDownAddress
        '
        Me.xNumericUpDownAddress.Location = New System.Drawing.Point(86, 10)
        Me.xNumericUpDownAddress.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.xNumericUpDownAddress.Name = "xNumericUpDownAddress"
        Me.xNumericUpDownAddress.Size = New System.Drawing.Size(120, 21)
        Me.xNumericUpDownAddress.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(225, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "状态："
        '
        'xComboBoxState
        '
        Me.xComboBoxState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xComboBoxState.FormattingEnabled = True
        Me.xComboBoxState.Location = New System.Drawing.Point(293, 11)
        Me.xComboBoxState.Name = "xComboBoxState"
        Me.xComboBoxState.Size = New System.Drawing.Size(121, 20)
        Me.xComboBoxState.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 188)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "备注："
        '
        'xTextBoxRemark
        '
        Me.xTextBoxRemark.Location = New System.Drawing.Point(86, 184)
        Me.xTextBoxRemark.MaxLength = 200
        Me.xTextBoxRemark.Name = "xTextBoxRemark"
        Me.xTextBoxRemark.Size = New System.Drawing.Size(326, 21)
        Me.xTextBoxRemark.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(225, 85)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "仪表类型："
        '
        'xGaugeClass
        '
        Me.xGaugeClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xGaugeClass.FormattingEnabled = True
        Me.xGaugeClass.Location = New System.Drawing.Point(293, 82)
        Me.xGaugeClass.Name = "xGaugeClass"
        Me.xGaugeClass.Size = New System.Drawing.Size(121, 20)
        Me.xGaugeClass.TabIndex = 15
        '
        'xCOMM
        '
        Me.xCOMM.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.xCOMM.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.xCOMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xCOMM.FormattingEnabled = True
        Me.xCOMM.Location = New System.Drawing.Point(86, 46)
        Me.xCOMM.Name = "xCOMM"
        Me.xCOMM.Size = New System.Drawing.Size(121, 20)
        Me.xCOMM.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "关联通讯："
        '
        'xGaugeDuty
        '
        Me.xGaugeDuty.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.xGaugeDuty.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.xGaugeDuty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xGaugeDuty.FormattingEnabled = True
        Me.xGaugeDuty.Location = New System.Drawing.Point(86, 82)
        Me.xGaugeDuty.Name = "xGaugeDuty"
        Me.xGaugeDuty.Size = New System.Drawing.Size(121, 20)
        Me.xGaugeDuty.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "仪表职责："
        '
        'xGaugeName
        '
        Me.xGaugeName.Location = New System.Drawing.Point(86, 117)
        Me.xGaugeName.MaxLength = 50
        Me.xGaugeName.Name = "xGaugeName"
        Me.xGaugeName.Size = New System.Drawing.Size(121, 21)
        Me.xGaugeName.TabIndex = 21
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 121)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "仪表名称："
        '
        'xAsDeviceAddress
        '
        Me.xAsDeviceAddress.AutoSize = True
        Me.xAsDeviceAddress.Location = New System.Drawing.Point(232, 119)
        Me.xAsDeviceAddress.Name = "xAsDeviceAddress"
        Me.xAsDeviceAddress.Size = New System.Drawing.Size(144, 16)
        Me.xAsDeviceAddress.TabIndex = 22
        Me.xAsDeviceAddress.Text = "仪表地址作为设备地址"
        Me.xAsDeviceAddress.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 154)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 12)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "液位修正量："
        '
        'xLevelCorrection
        '
        '
        '
        '
        Me.xLevelCorrection.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xLevelCorrection.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xLevelCorrection.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xLevelCorrection.Location = New System.Drawing.Point(86, 151)
        Me.xLevelCorrection.MaxValue = 10000
        Me.xLevelCorrection.MinValue = -10000
        Me.xLevelCorrection.Name = "xLevelCorrection"
        Me.xLevelCorrection.ShowUpDown = True
        Me.xLevelCorrection.Size = New System.Drawing.Size(120, 21)
        Me.xLevelCorrection.TabIndex = 24
        '
        'xHideGauge
        '
        Me.xHideGauge.AutoSize = True
        Me.xHideGauge.Location = New System.Drawing.Point(232, 155)
        Me.xHideGauge.Name = "xHideGauge"
        Me.xHideGauge.Size = New System.Drawing.Size(156, 16)
        Me.xHideGauge.TabIndex = 25
        Me.xHideGauge.Text = "隐藏仪表，不在罐图显示"
        Me.xHideGauge.UseVisualStyleBackColor = True
        Me.xHideGauge.Visible = False
        '
        'DlgMeterConfigModify
        '
        Me.AcceptButton = Me.xOK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.xCancel_Button
        Me.ClientSize = New System.Drawing.Size(439, 259)
        Me.Controls.Add(Me.xHideGauge)
        Me.Controls.Add(Me.xLevelCorrection)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.xAsDeviceAddress)
        Me.Controls.Add(Me.xGaugeName)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.xGaugeDuty)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.xCOMM)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.xGaugeClass)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.xTextBoxRemark)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.xComboBoxState)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.xNumericUpDownAddress)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.xComboBoxTank)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgMeterConfigModify"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "仪表配置界面"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.xNumericUpDownAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xLevelCorrection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents xOK_Button As System.Windows.Forms.Button
    Friend WithEvents xCancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xComboBoxTank As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents xNumericUpDownAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents xComboBoxState As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xTextBoxRemark As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents xGaugeClass As System.Windows.Forms.ComboBox
    Friend WithEvents xCOMM As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents xGaugeDuty As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xGaugeName As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents xAsDeviceAddress As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents xLevelCorrection As DevComponents.Editors.IntegerInput
    Friend WithEvents xHideGauge As System.Windows.Forms.CheckBox

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVolumeInputExcel
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.xInputVolume = New System.Windows.Forms.CheckBox()
        Me.xPanelVolume2 = New System.Windows.Forms.Panel()
        Me.xVolumeUnitChange = New System.Windows.Forms.ComboBox()
        Me.xVolumeHeightUnitChange = New System.Windows.Forms.ComboBox()
        Me.xVolumeHeightUnitChangeLabel = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.xVolumeAppend = New System.Windows.Forms.CheckBox()
        Me.xSeparateNumVolume = New System.Windows.Forms.NumericUpDown()
        Me.xSeparateLab1 = New System.Windows.Forms.Label()
        Me.xSeparateVolume = New System.Windows.Forms.CheckBox()
        Me.xColValue = New System.Windows.Forms.ComboBox()
        Me.xColHeight = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.xVolumeRowEnd = New System.Windows.Forms.NumericUpDown()
        Me.xVolumeRowBegin = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xPanelPress2 = New System.Windows.Forms.Panel()
        Me.xPressVolumeUnitChange = New System.Windows.Forms.ComboBox()
        Me.xPressHeightUnitChange = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.xPressAppend = New System.Windows.Forms.CheckBox()
        Me.xSeparateNumPress = New System.Windows.Forms.NumericUpDown()
        Me.xSeparateLab2 = New System.Windows.Forms.Label()
        Me.xSeparatePress = New System.Windows.Forms.CheckBox()
        Me.xPressRowEnd = New System.Windows.Forms.NumericUpDown()
        Me.xPColValue = New System.Windows.Forms.ComboBox()
        Me.xPColHeight = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.xPressRowBegin = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.xInputPress = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnOpenFile = New System.Windows.Forms.Button()
        Me.txtExcelPath = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.xCopy = New System.Windows.Forms.Button()
        Me.xPanelPress = New DevComponents.DotNetBar.PanelEx()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.xPanelVolume = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx4 = New DevComponents.DotNetBar.PanelEx()
        Me.xPanelVolume2.SuspendLayout()
        CType(Me.xSeparateNumVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xVolumeRowEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xVolumeRowBegin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xPanelPress2.SuspendLayout()
        CType(Me.xSeparateNumPress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xPressRowEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xPressRowBegin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xPanelPress.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PanelEx2.SuspendLayout()
        Me.xPanelVolume.SuspendLayout()
        Me.PanelEx4.SuspendLayout()
        Me.SuspendLayout()
        '
        'xInputVolume
        '
        Me.xInputVolume.AutoSize = True
        Me.xInputVolume.Checked = True
        Me.xInputVolume.CheckState = System.Windows.Forms.CheckState.Checked
        Me.xInputVolume.Location = New System.Drawing.Point(9, 9)
        Me.xInputVolume.Name = "xInputVolume"
        Me.xInputVolume.Size = New System.Drawing.Size(84, 16)
        Me.xInputVolume.TabIndex = 0
        Me.xInputVolume.Text = "导入罐容表"
        Me.xInputVolume.UseVisualStyleBackColor = True
        '
        'xPanelVolume2
        '
        Me.xPanelVolume2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xPanelVolume2.Controls.Add(Me.xVolumeUnitChange)
        Me.xPanelVolume2.Controls.Add(Me.xVolumeHeightUnitChange)
        Me.xPanelVolume2.Controls.Add(Me.xVolumeHeightUnitChangeLabel)
        Me.xPanelVolume2.Controls.Add(Me.Label12)
        Me.xPanelVolume2.Controls.Add(Me.xVolumeAppend)
        Me.xPanelVolume2.Controls.Add(Me.xSeparateNumVolume)
        Me.xPanelVolume2.Controls.Add(Me.xSeparateLab1)
        Me.xPanelVolume2.Controls.Add(Me.xSeparateVolume)
        Me.xPanelVolume2.Controls.Add(Me.xColValue)
        Me.xPanelVolume2.Controls.Add(Me.xColHeight)
        Me.xPanelVolume2.Controls.Add(Me.Label8)
        Me.xPanelVolume2.Controls.Add(Me.xVolumeRowEnd)
        Me.xPanelVolume2.Controls.Add(Me.xVolumeRowBegin)
        Me.xPanelVolume2.Controls.Add(Me.Label3)
        Me.xPanelVolume2.Controls.Add(Me.Label2)
        Me.xPanelVolume2.Controls.Add(Me.Label1)
        Me.xPanelVolume2.Location = New System.Drawing.Point(3, 34)
        Me.xPanelVolume2.Name = "xPanelVolume2"
        Me.xPanelVolume2.Size = New System.Drawing.Size(311, 167)
        Me.xPanelVolume2.TabIndex = 1
        '
        'xVolumeUnitChange
        '
        Me.xVolumeUnitChange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xVolumeUnitChange.FormattingEnabled = True
        Me.xVolumeUnitChange.Location = New System.Drawing.Point(223, 77)
        Me.xVolumeUnitChange.Name = "xVolumeUnitChange"
        Me.xVolumeUnitChange.Size = New System.Drawing.Size(78, 20)
        Me.xVolumeUnitChange.TabIndex = 18
        '
        'xVolumeHeightUnitChange
        '
        Me.xVolumeHeightUnitChange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xVolumeHeightUnitChange.FormattingEnabled = True
        Me.xVolumeHeightUnitChange.Location = New System.Drawing.Point(76, 77)
        Me.xVolumeHeightUnitChange.Name = "xVolumeHeightUnitChange"
        Me.xVolumeHeightUnitChange.Size = New System.Drawing.Size(78, 20)
        Me.xVolumeHeightUnitChange.TabIndex = 17
        '
        'xVolumeHeightUnitChangeLabel
        '
        Me.xVolumeHeightUnitChangeLabel.AutoSize = True
        Me.xVolumeHeightUnitChangeLabel.Location = New System.Drawing.Point(6, 81)
        Me.xVolumeHeightUnitChangeLabel.Name = "xVolumeHeightUnitChangeLabel"
        Me.xVolumeHeightUnitChangeLabel.Size = New System.Drawing.Size(65, 12)
        Me.xVolumeHeightUnitChangeLabel.TabIndex = 16
        Me.xVolumeHeightUnitChangeLabel.Text = "单位转化："
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(157, 81)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 12)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "单位转化："
        '
        'xVolumeAppend
        '
        Me.xVolumeAppend.AutoSize = True
        Me.xVolumeAppend.Location = New System.Drawing.Point(38, 115)
        Me.xVolumeAppend.Name = "xVolumeAppend"
        Me.xVolumeAppend.Size = New System.Drawing.Size(150, 16)
        Me.xVolumeAppend.TabIndex = 14
        Me.xVolumeAppend.Text = "增加内容,保留原有数据"
        Me.xVolumeAppend.UseVisualStyleBackColor = True
        '
        'xSeparateNumVolume
        '
        Me.xSeparateNumVolume.Enabled = False
        Me.xSeparateNumVolume.Location = New System.Drawing.Point(201, 141)
        Me.xSeparateNumVolume.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.xSeparateNumVolume.Name = "xSeparateNumVolume"
        Me.xSeparateNumVolume.Size = New System.Drawing.Size(89, 21)
        Me.xSeparateNumVolume.TabIndex = 14
        '
        'xSeparateLab1
        '
        Me.xSeparateLab1.AutoSize = True
        Me.xSeparateLab1.Enabled = False
        Me.xSeparateLab1.Location = New System.Drawing.Point(142, 146)
        Me.xSeparateLab1.Name = "xSeparateLab1"
        Me.xSeparateLab1.Size = New System.Drawing.Size(53, 12)
        Me.xSeparateLab1.TabIndex = 13
        Me.xSeparateLab1.Text = "间隔行数"
        '
        'xSeparateVolume
        '
        Me.xSeparateVolume.AutoSize = True
        Me.xSeparateVolume.Location = New System.Drawing.Point(38, 143)
        Me.xSeparateVolume.Name = "xSeparateVolume"
        Me.xSeparateVolume.Size = New System.Drawing.Size(96, 16)
        Me.xSeparateVolume.TabIndex = 12
        Me.xSeparateVolume.Text = "是否隔行导入"
        Me.xSeparateVolume.UseVisualStyleBackColor = True
        '
        'xColValue
        '
        Me.xColValue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xColValue.FormattingEnabled = True
        Me.xColValue.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.xColValue.Location = New System.Drawing.Point(223, 47)
        Me.xColValue.Name = "xColValue"
        Me.xColValue.Size = New System.Drawing.Size(78, 20)
        Me.xColValue.TabIndex = 11
        '
        'xColHeight
        '
        Me.xColHeight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xColHeight.FormattingEnabled = True
        Me.xColHeight.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.xColHeight.Location = New System.Drawing.Point(76, 47)
        Me.xColHeight.Name = "xColHeight"
        Me.xColHeight.Size = New System.Drawing.Size(78, 20)
        Me.xColHeight.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(169, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "结束行："
        '
        'xVolumeRowEnd
        '
        Me.xVolumeRowEnd.Location = New System.Drawing.Point(223, 16)
        Me.xVolumeRowEnd.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.xVolumeRowEnd.Name = "xVolumeRowEnd"
        Me.xVolumeRowEnd.Size = New System.Drawing.Size(78, 21)
        Me.xVolumeRowEnd.TabIndex = 6
        '
        'xVolumeRowBegin
        '
        Me.xVolumeRowBegin.Location = New System.Drawing.Point(76, 16)
        Me.xVolumeRowBegin.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.xVolumeRowBegin.Name = "xVolumeRowBegin"
        Me.xVolumeRowBegin.Size = New System.Drawing.Size(78, 21)
        Me.xVolumeRowBegin.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "高度列："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(181, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "值列："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "起始行："
        '
        'xPanelPress2
        '
        Me.xPanelPress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xPanelPress2.Controls.Add(Me.xPressVolumeUnitChange)
        Me.xPanelPress2.Controls.Add(Me.xPressHeightUnitChange)
        Me.xPanelPress2.Controls.Add(Me.Label11)
        Me.xPanelPress2.Controls.Add(Me.Label13)
        Me.xPanelPress2.Controls.Add(Me.xPressAppend)
        Me.xPanelPress2.Controls.Add(Me.xSeparateNumPress)
        Me.xPanelPress2.Controls.Add(Me.xSeparateLab2)
        Me.xPanelPress2.Controls.Add(Me.xSeparatePress)
        Me.xPanelPress2.Controls.Add(Me.xPressRowEnd)
        Me.xPanelPress2.Controls.Add(Me.xPColValue)
        Me.xPanelPress2.Controls.Add(Me.xPColHeight)
        Me.xPanelPress2.Controls.Add(Me.Label9)
        Me.xPanelPress2.Controls.Add(Me.xPressRowBegin)
        Me.xPanelPress2.Controls.Add(Me.Label4)
        Me.xPanelPress2.Controls.Add(Me.Label5)
        Me.xPanelPress2.Controls.Add(Me.Label6)
        Me.xPanelPress2.Location = New System.Drawing.Point(3, 34)
        Me.xPanelPress2.Name = "xPanelPress2"
        Me.xPanelPress2.Size = New System.Drawing.Size(307, 168)
        Me.xPanelPress2.TabIndex = 3
        '
        'xPressVolumeUnitChange
        '
        Me.xPressVolumeUnitChange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xPressVolumeUnitChange.FormattingEnabled = True
        Me.xPressVolumeUnitChange.Location = New System.Drawing.Point(222, 79)
        Me.xPressVolumeUnitChange.Name = "xPressVolumeUnitChange"
        Me.xPressVolumeUnitChange.Size = New System.Drawing.Size(78, 20)
        Me.xPressVolumeUnitChange.TabIndex = 22
        '
        'xPressHeightUnitChange
        '
        Me.xPressHeightUnitChange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xPressHeightUnitChange.FormattingEnabled = True
        Me.xPressHeightUnitChange.Location = New System.Drawing.Point(75, 79)
        Me.xPressHeightUnitChange.Name = "xPressHeightUnitChange"
        Me.xPressHeightUnitChange.Size = New System.Drawing.Size(78, 20)
        Me.xPressHeightUnitChange.TabIndex = 21
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(5, 83)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 12)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "单位转化："
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(156, 83)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 12)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "单位转化："
        '
        'xPressAppend
        '
        Me.xPressAppend.AutoSize = True
        Me.xPressAppend.Location = New System.Drawing.Point(41, 116)
        Me.xPressAppend.Name = "xPressAppend"
        Me.xPressAppend.Size = New System.Drawing.Size(150, 16)
        Me.xPressAppend.TabIndex = 18
        Me.xPressAppend.Text = "增加内容,保留原有数据"
        Me.xPressAppend.UseVisualStyleBackColor = True
        '
        'xSeparateNumPress
        '
        Me.xSeparateNumPress.Enabled = False
        Me.xSeparateNumPress.Location = New System.Drawing.Point(204, 138)
        Me.xSeparateNumPress.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.xSeparateNumPress.Name = "xSeparateNumPress"
        Me.xSeparateNumPress.Size = New System.Drawing.Size(89, 21)
        Me.xSeparateNumPress.TabIndex = 17
        '
        'xSeparateLab2
        '
        Me.xSeparateLab2.AutoSize = True
        Me.xSeparateLab2.Enabled = False
        Me.xSeparateLab2.Location = New System.Drawing.Point(143, 142)
        Me.xSeparateLab2.Name = "xSeparateLab2"
        Me.xSeparateLab2.Size = New System.Drawing.Size(53, 12)
        Me.xSeparateLab2.TabIndex = 16
        Me.xSeparateLab2.Text = "间隔行数"
        '
        'xSeparatePress
        '
        Me.xSeparatePress.AutoSize = True
        Me.xSeparatePress.Location = New System.Drawing.Point(41, 140)
        Me.xSeparatePress.Name = "xSeparatePress"
        Me.xSeparatePress.Size = New System.Drawing.Size(96, 16)
        Me.xSeparatePress.TabIndex = 15
        Me.xSeparatePress.Text = "是否隔行导入"
        Me.xSeparatePress.UseVisualStyleBackColor = True
        '
        'xPressRowEnd
        '
        Me.xPressRowEnd.Location = New System.Drawing.Point(222, 18)
        Me.xPressRowEnd.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.xPressRowEnd.Name = "xPressRowEnd"
        Me.xPressRowEnd.Size = New System.Drawing.Size(78, 21)
        Me.xPressRowEnd.TabIndex = 13
        '
        'xPColValue
        '
        Me.xPColValue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xPColValue.FormattingEnabled = True
        Me.xPColValue.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.xPColValue.Location = New System.Drawing.Point(222, 49)
        Me.xPColValue.Name = "xPColValue"
        Me.xPColValue.Size = New System.Drawing.Size(78, 20)
        Me.xPColValue.TabIndex = 9
        '
        'xPColHeight
        '
        Me.xPColHeight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xPColHeight.FormattingEnabled = True
        Me.xPColHeight.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.xPColHeight.Location = New System.Drawing.Point(75, 49)
        Me.xPColHeight.Name = "xPColHeight"
        Me.xPColHeight.Size = New System.Drawing.Size(78, 20)
        Me.xPColHeight.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(168, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "结束行："
        '
        'xPressRowBegin
        '
        Me.xPressRowBegin.Location = New System.Drawing.Point(75, 18)
        Me.xPressRowBegin.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.xPressRowBegin.Name = "xPressRowBegin"
        Me.xPressRowBegin.Size = New System.Drawing.Size(78, 21)
        Me.xPressRowBegin.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "高度列："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(180, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "值列："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "起始行："
        '
        'xInputPress
        '
        Me.xInputPress.AutoSize = True
        Me.xInputPress.Checked = True
        Me.xInputPress.CheckState = System.Windows.Forms.CheckState.Checked
        Me.xInputPress.Location = New System.Drawing.Point(3, 11)
        Me.xInputPress.Name = "xInputPress"
        Me.xInputPress.Size = New System.Drawing.Size(108, 16)
        Me.xInputPress.TabIndex = 2
        Me.xInputPress.Text = "导入静压修正表"
        Me.xInputPress.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(575, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 33)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "关闭"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(494, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 33)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "确定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "All Fiels(*.*)|*.*|Old Excel Files(*.xls)|*.xls|New Excel Files(*.xls)|*.xlsx"
        Me.OpenFileDialog1.FilterIndex = 2
        '
        'btnOpenFile
        '
        Me.btnOpenFile.Location = New System.Drawing.Point(547, 7)
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.btnOpenFile.Size = New System.Drawing.Size(103, 31)
        Me.btnOpenFile.TabIndex = 6
        Me.btnOpenFile.Text = "选择Excel文件"
        Me.btnOpenFile.UseVisualStyleBackColor = True
        '
        'txtExcelPath
        '
        Me.txtExcelPath.Location = New System.Drawing.Point(73, 13)
        Me.txtExcelPath.Name = "txtExcelPath"
        Me.txtExcelPath.Size = New System.Drawing.Size(468, 21)
        Me.txtExcelPath.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 12)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "选择文件:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.DarkRed
        Me.Label10.Location = New System.Drawing.Point(21, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(167, 12)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "点击确定之前，建议关闭Excel"
        '
        'xCopy
        '
        Me.xCopy.Location = New System.Drawing.Point(128, 3)
        Me.xCopy.Name = "xCopy"
        Me.xCopy.Size = New System.Drawing.Size(151, 26)
        Me.xCopy.TabIndex = 14
        Me.xCopy.Text = ">>复制罐容表配置"
        Me.xCopy.UseVisualStyleBackColor = True
        '
        'xPanelPress
        '
        Me.xPanelPress.CanvasColor = System.Drawing.SystemColors.Control
        Me.xPanelPress.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xPanelPress.Controls.Add(Me.xPanelPress2)
        Me.xPanelPress.Controls.Add(Me.xCopy)
        Me.xPanelPress.Controls.Add(Me.xInputPress)
        Me.xPanelPress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xPanelPress.Location = New System.Drawing.Point(335, 53)
        Me.xPanelPress.Name = "xPanelPress"
        Me.xPanelPress.Size = New System.Drawing.Size(327, 208)
        Me.xPanelPress.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.xPanelPress.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xPanelPress.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xPanelPress.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xPanelPress.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xPanelPress.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.xPanelPress.Style.GradientAngle = 90
        Me.xPanelPress.TabIndex = 15
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PanelEx2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.xPanelPress, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.xPanelVolume, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelEx4, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(665, 314)
        Me.TableLayoutPanel1.TabIndex = 16
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.TableLayoutPanel1.SetColumnSpan(Me.PanelEx2, 2)
        Me.PanelEx2.Controls.Add(Me.btnOpenFile)
        Me.PanelEx2.Controls.Add(Me.txtExcelPath)
        Me.PanelEx2.Controls.Add(Me.Label7)
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx2.Location = New System.Drawing.Point(3, 3)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(659, 44)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 0
        '
        'xPanelVolume
        '
        Me.xPanelVolume.CanvasColor = System.Drawing.SystemColors.Control
        Me.xPanelVolume.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.xPanelVolume.Controls.Add(Me.xPanelVolume2)
        Me.xPanelVolume.Controls.Add(Me.xInputVolume)
        Me.xPanelVolume.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xPanelVolume.Location = New System.Drawing.Point(3, 53)
        Me.xPanelVolume.Name = "xPanelVolume"
        Me.xPanelVolume.Size = New System.Drawing.Size(326, 208)
        Me.xPanelVolume.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.xPanelVolume.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.xPanelVolume.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.xPanelVolume.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xPanelVolume.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.xPanelVolume.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.xPanelVolume.Style.GradientAngle = 90
        Me.xPanelVolume.TabIndex = 1
        '
        'PanelEx4
        '
        Me.PanelEx4.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.TableLayoutPanel1.SetColumnSpan(Me.PanelEx4, 2)
        Me.PanelEx4.Controls.Add(Me.btnOK)
        Me.PanelEx4.Controls.Add(Me.Label10)
        Me.PanelEx4.Controls.Add(Me.btnCancel)
        Me.PanelEx4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx4.Location = New System.Drawing.Point(3, 267)
        Me.PanelEx4.Name = "PanelEx4"
        Me.PanelEx4.Size = New System.Drawing.Size(659, 44)
        Me.PanelEx4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx4.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx4.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx4.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx4.Style.GradientAngle = 90
        Me.PanelEx4.TabIndex = 16
        '
        'FrmVolumeInputExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(665, 314)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmVolumeInputExcel"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "本功能要求本机安装有Excel2003或以上版本"
        Me.xPanelVolume2.ResumeLayout(False)
        Me.xPanelVolume2.PerformLayout()
        CType(Me.xSeparateNumVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xVolumeRowEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xVolumeRowBegin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xPanelPress2.ResumeLayout(False)
        Me.xPanelPress2.PerformLayout()
        CType(Me.xSeparateNumPress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xPressRowEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xPressRowBegin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xPanelPress.ResumeLayout(False)
        Me.xPanelPress.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.PanelEx2.ResumeLayout(False)
        Me.PanelEx2.PerformLayout()
        Me.xPanelVolume.ResumeLayout(False)
        Me.xPanelVolume.PerformLayout()
        Me.PanelEx4.ResumeLayout(False)
        Me.PanelEx4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xPanelVolume2 As System.Windows.Forms.Panel
    Friend WithEvents xPanelPress2 As System.Windows.Forms.Panel
    Friend WithEvents xVolumeRowBegin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xPressRowBegin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnOpenFile As System.Windows.Forms.Button
    Friend WithEvents txtExcelPath As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents xVolumeRowEnd As System.Windows.Forms.NumericUpDown
    Friend WithEvents xPressRowEnd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents xColValue As System.Windows.Forms.ComboBox
    Friend WithEvents xColHeight As System.Windows.Forms.ComboBox
    Friend WithEvents xPColValue As System.Windows.Forms.ComboBox
    Friend WithEvents xPColHeight As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents xSeparateLab1 As System.Windows.Forms.Label
    Friend WithEvents xSeparateLab2 As System.Windows.Forms.Label
    Friend WithEvents xVolumeUnitChange As System.Windows.Forms.ComboBox
    Friend WithEvents xVolumeHeightUnitChange As System.Windows.Forms.ComboBox
    Friend WithEvents xVolumeHeightUnitChangeLabel As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents xPressVolumeUnitChange As System.Windows.Forms.ComboBox
    Friend WithEvents xPressHeightUnitChange As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents xCopy As System.Windows.Forms.Button
    Public WithEvents xInputVolume As System.Windows.Forms.CheckBox
    Public WithEvents xInputPress As System.Windows.Forms.CheckBox
    Public WithEvents xSeparateVolume As System.Windows.Forms.CheckBox
    Public WithEvents xSeparateNumVolume As System.Windows.Forms.NumericUpDown
    Public WithEvents xVolumeAppend As System.Windows.Forms.CheckBox
    Public WithEvents xSeparateNumPress As System.Windows.Forms.NumericUpDown
    Public WithEvents xSeparatePress As System.Windows.Forms.CheckBox
    Public WithEvents xPressAppend As System.Windows.Forms.CheckBox
    Friend WithEvents xPanelPress As DevComponents.DotNetBar.PanelEx
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xPanelVolume As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx4 As DevComponents.DotNetBar.PanelEx
End Class

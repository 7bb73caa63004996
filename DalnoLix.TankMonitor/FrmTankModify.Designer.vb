<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTankModify
    Inherits MaxFormBase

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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.xTxtGroup = New System.Windows.Forms.TextBox()
        Me.xTxtRemark = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.xTxtTankName = New System.Windows.Forms.TextBox()
        Me.btnTankTypeConfig = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.xCmbStatus = New System.Windows.Forms.ComboBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.bsMain = New System.Windows.Forms.BindingSource(Me.components)
        Me.xCMBTankType = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.xButtonGroup = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.xNumHeight = New System.Windows.Forms.NumericUpDown()
        Me.xNumMinSafeHeight = New System.Windows.Forms.NumericUpDown()
        Me.xNumMaxSafeHeight = New System.Windows.Forms.NumericUpDown()
        Me.xNumVolume = New System.Windows.Forms.NumericUpDown()
        Me.xNumMinSafeVolume = New System.Windows.Forms.NumericUpDown()
        Me.xNumMaxSafeVolume = New System.Windows.Forms.NumericUpDown()
        Me.xTankIndex = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.xEmptyVolume = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.xMaxTem = New System.Windows.Forms.NumericUpDown()
        Me.xMinTem = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        CType(Me.bsMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.xNumHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xNumMinSafeHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xNumMaxSafeHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xNumVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xNumMinSafeVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xNumMaxSafeVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xTankIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xEmptyVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xMaxTem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xMinTem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "编号："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(25, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "高度mm："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(403, 89)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "最小安全高度："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(202, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "最大安全高度："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(25, 126)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "容量m3："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(403, 126)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 12)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "最小安全容量："
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(202, 126)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 12)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "最大安全容量："
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(25, 231)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "备注："
        '
        'xTxtGroup
        '
        Me.xTxtGroup.Location = New System.Drawing.Point(346, 48)
        Me.xTxtGroup.MaxLength = 150
        Me.xTxtGroup.Name = "xTxtGroup"
        Me.xTxtGroup.Size = New System.Drawing.Size(180, 21)
        Me.xTxtGroup.TabIndex = 20
        '
        'xTxtRemark
        '
        Me.xTxtRemark.Location = New System.Drawing.Point(104, 227)
        Me.xTxtRemark.MaxLength = 250
        Me.xTxtRemark.Name = "xTxtRemark"
        Me.xTxtRemark.Size = New System.Drawing.Size(491, 21)
        Me.xTxtRemark.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(296, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 12)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "组别："
        '
        'xTxtTankName
        '
        Me.xTxtTankName.Location = New System.Drawing.Point(105, 11)
        Me.xTxtTankName.MaxLength = 50
        Me.xTxtTankName.Name = "xTxtTankName"
        Me.xTxtTankName.Size = New System.Drawing.Size(135, 21)
        Me.xTxtTankName.TabIndex = 0
        '
        'btnTankTypeConfig
        '
        Me.btnTankTypeConfig.Location = New System.Drawing.Point(482, 7)
        Me.btnTankTypeConfig.Name = "btnTankTypeConfig"
        Me.btnTankTypeConfig.Size = New System.Drawing.Size(113, 28)
        Me.btnTankTypeConfig.TabIndex = 15
        Me.btnTankTypeConfig.Text = "类型参数设置"
        Me.btnTankTypeConfig.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(25, 52)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "状态："
        '
        'xCmbStatus
        '
        Me.xCmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xCmbStatus.FormattingEnabled = True
        Me.xCmbStatus.Location = New System.Drawing.Point(105, 48)
        Me.xCmbStatus.Name = "xCmbStatus"
        Me.xCmbStatus.Size = New System.Drawing.Size(135, 20)
        Me.xCmbStatus.TabIndex = 17
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(3, 3)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(85, 29)
        Me.btnOk.TabIndex = 11
        Me.btnOk.Text = "确定"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancle
        '
        Me.btnCancle.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancle.Location = New System.Drawing.Point(106, 3)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(85, 29)
        Me.btnCancle.TabIndex = 12
        Me.btnCancle.Text = "取消"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'xCMBTankType
        '
        Me.xCMBTankType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xCMBTankType.FormattingEnabled = True
        Me.xCMBTankType.Location = New System.Drawing.Point(346, 11)
        Me.xCMBTankType.Name = "xCMBTankType"
        Me.xCMBTankType.Size = New System.Drawing.Size(130, 20)
        Me.xCMBTankType.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(296, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 12)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "类型："
        '
        'xButtonGroup
        '
        Me.xButtonGroup.Location = New System.Drawing.Point(536, 45)
        Me.xButtonGroup.Name = "xButtonGroup"
        Me.xButtonGroup.Size = New System.Drawing.Size(59, 26)
        Me.xButtonGroup.TabIndex = 16
        Me.xButtonGroup.Text = "选择"
        Me.xButtonGroup.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.btnOk)
        Me.Panel1.Controls.Add(Me.btnCancle)
        Me.Panel1.Location = New System.Drawing.Point(395, 262)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 32)
        Me.Panel1.TabIndex = 22
        '
        'xNumHeight
        '
        Me.xNumHeight.Location = New System.Drawing.Point(105, 85)
        Me.xNumHeight.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.xNumHeight.Name = "xNumHeight"
        Me.xNumHeight.Size = New System.Drawing.Size(88, 21)
        Me.xNumHeight.TabIndex = 2
        Me.xNumHeight.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'xNumMinSafeHeight
        '
        Me.xNumMinSafeHeight.Location = New System.Drawing.Point(498, 85)
        Me.xNumMinSafeHeight.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.xNumMinSafeHeight.Name = "xNumMinSafeHeight"
        Me.xNumMinSafeHeight.Size = New System.Drawing.Size(88, 21)
        Me.xNumMinSafeHeight.TabIndex = 4
        '
        'xNumMaxSafeHeight
        '
        Me.xNumMaxSafeHeight.Location = New System.Drawing.Point(298, 85)
        Me.xNumMaxSafeHeight.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.xNumMaxSafeHeight.Name = "xNumMaxSafeHeight"
        Me.xNumMaxSafeHeight.Size = New System.Drawing.Size(88, 21)
        Me.xNumMaxSafeHeight.TabIndex = 3
        Me.xNumMaxSafeHeight.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'xNumVolume
        '
        Me.xNumVolume.DecimalPlaces = 3
        Me.xNumVolume.Location = New System.Drawing.Point(105, 122)
        Me.xNumVolume.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.xNumVolume.Name = "xNumVolume"
        Me.xNumVolume.Size = New System.Drawing.Size(88, 21)
        Me.xNumVolume.TabIndex = 5
        Me.xNumVolume.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'xNumMinSafeVolume
        '
        Me.xNumMinSafeVolume.DecimalPlaces = 3
        Me.xNumMinSafeVolume.Location = New System.Drawing.Point(498, 122)
        Me.xNumMinSafeVolume.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.xNumMinSafeVolume.Name = "xNumMinSafeVolume"
        Me.xNumMinSafeVolume.Size = New System.Drawing.Size(88, 21)
        Me.xNumMinSafeVolume.TabIndex = 7
        '
        'xNumMaxSafeVolume
        '
        Me.xNumMaxSafeVolume.DecimalPlaces = 3
        Me.xNumMaxSafeVolume.Location = New System.Drawing.Point(298, 122)
        Me.xNumMaxSafeVolume.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.xNumMaxSafeVolume.Name = "xNumMaxSafeVolume"
        Me.xNumMaxSafeVolume.Size = New System.Drawing.Size(88, 21)
        Me.xNumMaxSafeVolume.TabIndex = 6
        Me.xNumMaxSafeVolume.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'xTankIndex
        '
        Me.xTankIndex.Location = New System.Drawing.Point(105, 194)
        Me.xTankIndex.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.xTankIndex.Name = "xTankIndex"
        Me.xTankIndex.Size = New System.Drawing.Size(49, 21)
        Me.xTankIndex.TabIndex = 13
        Me.xTankIndex.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 196)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "显示顺序："
        '
        'xEmptyVolume
        '
        Me.xEmptyVolume.DecimalPlaces = 3
        Me.xEmptyVolume.Location = New System.Drawing.Point(105, 159)
        Me.xEmptyVolume.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.xEmptyVolume.Name = "xEmptyVolume"
        Me.xEmptyVolume.Size = New System.Drawing.Size(88, 21)
        Me.xEmptyVolume.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.xEmptyVolume, "罐底无法计量的体积")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 163)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "罐死量m3："
        '
        'xMaxTem
        '
        Me.xMaxTem.Location = New System.Drawing.Point(298, 159)
        Me.xMaxTem.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.xMaxTem.Minimum = New Decimal(New Integer() {200, 0, 0, -2147483648})
        Me.xMaxTem.Name = "xMaxTem"
        Me.xMaxTem.Size = New System.Drawing.Size(88, 21)
        Me.xMaxTem.TabIndex = 32
        Me.xMaxTem.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'xMinTem
        '
        Me.xMinTem.Location = New System.Drawing.Point(498, 159)
        Me.xMinTem.Minimum = New Decimal(New Integer() {300, 0, 0, -2147483648})
        Me.xMinTem.Name = "xMinTem"
        Me.xMinTem.Size = New System.Drawing.Size(88, 21)
        Me.xMinTem.TabIndex = 33
        Me.xMinTem.Value = New Decimal(New Integer() {20, 0, 0, -2147483648})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(202, 163)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "最大温度："
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(403, 163)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 12)
        Me.Label13.TabIndex = 34
        Me.Label13.Text = "最小温度："
        '
        'FrmTankModify
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancle
        Me.ClientSize = New System.Drawing.Size(603, 299)
        Me.Controls.Add(Me.xMaxTem)
        Me.Controls.Add(Me.xMinTem)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.xEmptyVolume)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.xTankIndex)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.xNumMaxSafeVolume)
        Me.Controls.Add(Me.xNumMinSafeVolume)
        Me.Controls.Add(Me.xNumVolume)
        Me.Controls.Add(Me.xNumMaxSafeHeight)
        Me.Controls.Add(Me.xNumMinSafeHeight)
        Me.Controls.Add(Me.xNumHeight)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.xButtonGroup)
        Me.Controls.Add(Me.xCMBTankType)
        Me.Controls.Add(Me.xCmbStatus)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.btnTankTypeConfig)
        Me.Controls.Add(Me.xTxtRemark)
        Me.Controls.Add(Me.xTxtTankName)
        Me.Controls.Add(Me.xTxtGroup)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTankModify"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "储罐编辑"
        CType(Me.bsMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.xNumHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xNumMinSafeHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xNumMaxSafeHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xNumVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xNumMinSafeVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xNumMaxSafeVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xTankIndex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xEmptyVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xMaxTem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xMinTem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents xTxtGroup As System.Windows.Forms.TextBox
    Friend WithEvents xTxtRemark As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents xTxtTankName As System.Windows.Forms.TextBox
    Friend WithEvents btnTankTypeConfig As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents xCmbStatus As System.Windows.Forms.ComboBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents bsMain As System.Windows.Forms.BindingSource
    Friend WithEvents xCMBTankType As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents xButtonGroup As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents xNumHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents xNumMinSafeHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents xNumMaxSafeHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents xNumVolume As System.Windows.Forms.NumericUpDown
    Friend WithEvents xNumMinSafeVolume As System.Windows.Forms.NumericUpDown
    Friend WithEvents xNumMaxSafeVolume As System.Windows.Forms.NumericUpDown
    Friend WithEvents xTankIndex As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xEmptyVolume As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents xMaxTem As System.Windows.Forms.NumericUpDown
    Friend WithEvents xMinTem As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGoodsBaseModify
    Inherits DevComponents.DotNetBar.OfficeForm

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
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.cmbState = New System.Windows.Forms.ComboBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.cmbType1 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.xColorShow = New System.Windows.Forms.TextBox()
        Me.xColorConfig = New System.Windows.Forms.Button()
        Me.xCode = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lccStandard = New DalnoLix.ListControlCache()
        Me.lccSmallKind = New DalnoLix.ListControlCache()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.xLiquidInVapour = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.xTR = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.xColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.xUseMol = New System.Windows.Forms.RadioButton()
        Me.xUseVapourRate = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.xMolValue = New System.Windows.Forms.NumericUpDown()
        Me.xLabMol = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.xCalcPressTOVByRefDensity = New System.Windows.Forms.RadioButton()
        Me.xCalcPressTOVByObsDensity = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.xCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.xLiquidInVapour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xTR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.xMolValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDesc
        '
        Me.txtDesc.AcceptsReturn = True
        Me.txtDesc.BackColor = System.Drawing.SystemColors.Window
        Me.txtDesc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDesc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDesc.Location = New System.Drawing.Point(81, 132)
        Me.txtDesc.MaxLength = 100
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDesc.Size = New System.Drawing.Size(328, 21)
        Me.txtDesc.TabIndex = 29
        '
        'txtRemark
        '
        Me.txtRemark.AcceptsReturn = True
        Me.txtRemark.BackColor = System.Drawing.SystemColors.Window
        Me.txtRemark.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRemark.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRemark.Location = New System.Drawing.Point(81, 188)
        Me.txtRemark.MaxLength = 100
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRemark.Size = New System.Drawing.Size(328, 21)
        Me.txtRemark.TabIndex = 28
        '
        'cmbState
        '
        Me.cmbState.BackColor = System.Drawing.Color.SkyBlue
        Me.cmbState.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbState.ForeColor = System.Drawing.Color.White
        Me.cmbState.Location = New System.Drawing.Point(81, 160)
        Me.cmbState.Name = "cmbState"
        Me.cmbState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbState.Size = New System.Drawing.Size(129, 20)
        Me.cmbState.TabIndex = 27
        '
        'txtName
        '
        Me.txtName.AcceptsReturn = True
        Me.txtName.BackColor = System.Drawing.Color.SkyBlue
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.ForeColor = System.Drawing.Color.White
        Me.txtName.Location = New System.Drawing.Point(81, 104)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.Size = New System.Drawing.Size(213, 21)
        Me.txtName.TabIndex = 26
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(218, 455)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(87, 27)
        Me.btnCancel.TabIndex = 25
        Me.btnCancel.Tag = "13101"
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(125, 455)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnOK.Size = New System.Drawing.Size(87, 27)
        Me.btnOK.TabIndex = 24
        Me.btnOK.Tag = "13100"
        Me.btnOK.Text = "确定"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'cmbType1
        '
        Me.cmbType1.BackColor = System.Drawing.Color.SkyBlue
        Me.cmbType1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbType1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType1.ForeColor = System.Drawing.Color.White
        Me.cmbType1.Location = New System.Drawing.Point(81, 20)
        Me.cmbType1.Name = "cmbType1"
        Me.cmbType1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbType1.Size = New System.Drawing.Size(129, 20)
        Me.cmbType1.TabIndex = 22
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(16, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(41, 12)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "小类："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(16, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(41, 12)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "大类："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "描述："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "备注："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 164)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "状态："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "规格："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "品名："
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.xColorShow)
        Me.GroupBox1.Controls.Add(Me.xColorConfig)
        Me.GroupBox1.Controls.Add(Me.xCode)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cmbState)
        Me.GroupBox1.Controls.Add(Me.lccStandard)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lccSmallKind)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtDesc)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtRemark)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtName)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.cmbType1)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(419, 221)
        Me.GroupBox1.TabIndex = 39
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "基本信息"
        '
        'xColorShow
        '
        Me.xColorShow.BackColor = System.Drawing.Color.Green
        Me.xColorShow.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.xColorShow.Location = New System.Drawing.Point(350, 164)
        Me.xColorShow.Name = "xColorShow"
        Me.xColorShow.ReadOnly = True
        Me.xColorShow.Size = New System.Drawing.Size(40, 14)
        Me.xColorShow.TabIndex = 42
        '
        'xColorConfig
        '
        Me.xColorConfig.BackColor = System.Drawing.SystemColors.Control
        Me.xColorConfig.Location = New System.Drawing.Point(240, 160)
        Me.xColorConfig.Name = "xColorConfig"
        Me.xColorConfig.Size = New System.Drawing.Size(104, 23)
        Me.xColorConfig.TabIndex = 41
        Me.xColorConfig.Text = "设置产品颜色"
        Me.xColorConfig.UseVisualStyleBackColor = False
        '
        'xCode
        '
        Me.xCode.BackColor = System.Drawing.Color.SkyBlue
        Me.xCode.Location = New System.Drawing.Point(348, 104)
        Me.xCode.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.xCode.Name = "xCode"
        Me.xCode.Size = New System.Drawing.Size(61, 21)
        Me.xCode.TabIndex = 40
        Me.xCode.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(303, 108)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "编号："
        '
        'lccStandard
        '
        Me.lccStandard.cacheName = "goodsStandard"
        Me.lccStandard.comboxBackColor = System.Drawing.SystemColors.Window
        Me.lccStandard.comboxForeColor = System.Drawing.SystemColors.WindowText
        Me.lccStandard.Location = New System.Drawing.Point(81, 76)
        Me.lccStandard.mClassControl = "lccSmallKind"
        Me.lccStandard.mLoaded = False
        Me.lccStandard.Name = "lccStandard"
        Me.lccStandard.Size = New System.Drawing.Size(211, 20)
        Me.lccStandard.TabIndex = 38
        '
        'lccSmallKind
        '
        Me.lccSmallKind.cacheName = "goodsSmallKind"
        Me.lccSmallKind.comboxBackColor = System.Drawing.SystemColors.Window
        Me.lccSmallKind.comboxForeColor = System.Drawing.SystemColors.WindowText
        Me.lccSmallKind.Location = New System.Drawing.Point(81, 48)
        Me.lccSmallKind.mClassControl = "cmbType1"
        Me.lccSmallKind.mLoaded = False
        Me.lccSmallKind.Name = "lccSmallKind"
        Me.lccSmallKind.Size = New System.Drawing.Size(212, 20)
        Me.lccSmallKind.TabIndex = 37
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.xMolValue)
        Me.GroupBox2.Controls.Add(Me.xLabMol)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.xLiquidInVapour)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.xTR)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 249)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(419, 198)
        Me.GroupBox2.TabIndex = 40
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "高级参数 一般不需要改动"
        '
        'xLiquidInVapour
        '
        Me.xLiquidInVapour.DecimalPlaces = 4
        Me.xLiquidInVapour.Location = New System.Drawing.Point(116, 75)
        Me.xLiquidInVapour.Name = "xLiquidInVapour"
        Me.xLiquidInVapour.Size = New System.Drawing.Size(87, 21)
        Me.xLiquidInVapour.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(20, 77)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 12)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "汽相/液相比"
        '
        'xTR
        '
        Me.xTR.DecimalPlaces = 4
        Me.xTR.Location = New System.Drawing.Point(116, 116)
        Me.xTR.Name = "xTR"
        Me.xTR.Size = New System.Drawing.Size(77, 21)
        Me.xTR.TabIndex = 1
        Me.xTR.Value = New Decimal(New Integer() {36, 0, 0, 262144})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(23, 118)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 12)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "温度补偿系数"
        '
        'xColorDialog1
        '
        Me.xColorDialog1.Color = System.Drawing.Color.Green
        Me.xColorDialog1.FullOpen = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.xUseMol)
        Me.Panel1.Controls.Add(Me.xUseVapourRate)
        Me.Panel1.Location = New System.Drawing.Point(116, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(286, 25)
        Me.Panel1.TabIndex = 18
        '
        'xUseMol
        '
        Me.xUseMol.AutoSize = True
        Me.xUseMol.Location = New System.Drawing.Point(133, 3)
        Me.xUseMol.Name = "xUseMol"
        Me.xUseMol.Size = New System.Drawing.Size(83, 16)
        Me.xUseMol.TabIndex = 6
        Me.xUseMol.Text = "摩尔质量法"
        Me.xUseMol.UseVisualStyleBackColor = True
        '
        'xUseVapourRate
        '
        Me.xUseVapourRate.AutoSize = True
        Me.xUseVapourRate.Checked = True
        Me.xUseVapourRate.Location = New System.Drawing.Point(4, 3)
        Me.xUseVapourRate.Name = "xUseVapourRate"
        Me.xUseVapourRate.Size = New System.Drawing.Size(89, 16)
        Me.xUseVapourRate.TabIndex = 5
        Me.xUseVapourRate.TabStop = True
        Me.xUseVapourRate.Text = "汽相/液相比"
        Me.xUseVapourRate.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(20, 33)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 12)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "气相计算方法"
        '
        'xMolValue
        '
        Me.xMolValue.DecimalPlaces = 3
        Me.xMolValue.Enabled = False
        Me.xMolValue.Location = New System.Drawing.Point(313, 77)
        Me.xMolValue.Name = "xMolValue"
        Me.xMolValue.Size = New System.Drawing.Size(87, 21)
        Me.xMolValue.TabIndex = 16
        '
        'xLabMol
        '
        Me.xLabMol.AutoSize = True
        Me.xLabMol.Enabled = False
        Me.xLabMol.Location = New System.Drawing.Point(220, 77)
        Me.xLabMol.Name = "xLabMol"
        Me.xLabMol.Size = New System.Drawing.Size(65, 12)
        Me.xLabMol.TabIndex = 15
        Me.xLabMol.Text = "摩尔质量值"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.xCalcPressTOVByRefDensity)
        Me.Panel2.Controls.Add(Me.xCalcPressTOVByObsDensity)
        Me.Panel2.Location = New System.Drawing.Point(189, 153)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(213, 25)
        Me.Panel2.TabIndex = 14
        '
        'xCalcPressTOVByRefDensity
        '
        Me.xCalcPressTOVByRefDensity.AutoSize = True
        Me.xCalcPressTOVByRefDensity.Location = New System.Drawing.Point(105, 3)
        Me.xCalcPressTOVByRefDensity.Name = "xCalcPressTOVByRefDensity"
        Me.xCalcPressTOVByRefDensity.Size = New System.Drawing.Size(71, 16)
        Me.xCalcPressTOVByRefDensity.TabIndex = 6
        Me.xCalcPressTOVByRefDensity.Text = "标准密度"
        Me.xCalcPressTOVByRefDensity.UseVisualStyleBackColor = True
        '
        'xCalcPressTOVByObsDensity
        '
        Me.xCalcPressTOVByObsDensity.AutoSize = True
        Me.xCalcPressTOVByObsDensity.Checked = True
        Me.xCalcPressTOVByObsDensity.Location = New System.Drawing.Point(4, 3)
        Me.xCalcPressTOVByObsDensity.Name = "xCalcPressTOVByObsDensity"
        Me.xCalcPressTOVByObsDensity.Size = New System.Drawing.Size(59, 16)
        Me.xCalcPressTOVByObsDensity.TabIndex = 5
        Me.xCalcPressTOVByObsDensity.TabStop = True
        Me.xCalcPressTOVByObsDensity.Text = "视密度"
        Me.xCalcPressTOVByObsDensity.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(20, 157)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(149, 12)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "静压修正计算采用密度类型"
        '
        'FrmGoodsBaseModify
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 491)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.DoubleBuffered = False
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmGoodsBaseModify"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "品名基础数据编辑"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.xCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.xLiquidInVapour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xTR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.xMolValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents txtDesc As System.Windows.Forms.TextBox
    Public WithEvents txtRemark As System.Windows.Forms.TextBox
    Public WithEvents cmbState As System.Windows.Forms.ComboBox
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents btnOK As System.Windows.Forms.Button
    Public WithEvents cmbType1 As System.Windows.Forms.ComboBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lccSmallKind As ListControlCache
    Friend WithEvents lccStandard As ListControlCache
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents xTR As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents xCode As System.Windows.Forms.NumericUpDown
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents xLiquidInVapour As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents xColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents xColorConfig As System.Windows.Forms.Button
    Friend WithEvents xColorShow As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents xUseMol As System.Windows.Forms.RadioButton
    Friend WithEvents xUseVapourRate As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents xMolValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents xLabMol As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents xCalcPressTOVByRefDensity As System.Windows.Forms.RadioButton
    Friend WithEvents xCalcPressTOVByObsDensity As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCarBaseModify
    Inherits System.Windows.Forms.Form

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
        Me.cmbGoods = New System.Windows.Forms.ComboBox
        Me.txtRemark = New System.Windows.Forms.TextBox
        Me.cmbState = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.numMax = New System.Windows.Forms.NumericUpDown
        Me.lccInc = New DalnoLix.ListControlCache
        Me.lccPhone = New DalnoLix.ListControlCache
        Me.lccMan = New DalnoLix.ListControlCache
        Me.lccCarNo = New DalnoLix.ListControlCache
        Me.lccCarID = New DalnoLix.ListControlCache
        CType(Me.numMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbGoods
        '
        Me.cmbGoods.BackColor = System.Drawing.Color.Blue
        Me.cmbGoods.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbGoods.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGoods.ForeColor = System.Drawing.Color.White
        Me.cmbGoods.Location = New System.Drawing.Point(91, 154)
        Me.cmbGoods.Name = "cmbGoods"
        Me.cmbGoods.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbGoods.Size = New System.Drawing.Size(124, 20)
        Me.cmbGoods.TabIndex = 30
        '
        'txtRemark
        '
        Me.txtRemark.AcceptsReturn = True
        Me.txtRemark.BackColor = System.Drawing.SystemColors.Window
        Me.txtRemark.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRemark.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRemark.Location = New System.Drawing.Point(91, 239)
        Me.txtRemark.MaxLength = 100
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRemark.Size = New System.Drawing.Size(295, 21)
        Me.txtRemark.TabIndex = 33
        '
        'cmbState
        '
        Me.cmbState.BackColor = System.Drawing.Color.Blue
        Me.cmbState.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbState.ForeColor = System.Drawing.Color.White
        Me.cmbState.Location = New System.Drawing.Point(91, 211)
        Me.cmbState.Name = "cmbState"
        Me.cmbState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbState.Size = New System.Drawing.Size(124, 20)
        Me.cmbState.TabIndex = 32
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(9, 154)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(41, 12)
        Me.Label29.TabIndex = 42
        Me.Label29.Text = "装油："
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(9, 182)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(71, 12)
        Me.Label28.TabIndex = 41
        Me.Label28.Text = "限载量(T)："
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(9, 97)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(65, 12)
        Me.Label27.TabIndex = 40
        Me.Label27.Text = "联系电话："
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(9, 125)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(41, 12)
        Me.Label26.TabIndex = 39
        Me.Label26.Text = "单位："
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(9, 40)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(53, 12)
        Me.Label25.TabIndex = 38
        Me.Label25.Text = "车牌号："
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(9, 239)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(41, 12)
        Me.Label24.TabIndex = 37
        Me.Label24.Text = "备注："
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(9, 210)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(41, 12)
        Me.Label23.TabIndex = 36
        Me.Label23.Text = "状态："
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(9, 69)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(53, 12)
        Me.Label22.TabIndex = 35
        Me.Label22.Text = "联系人："
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(9, 12)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(41, 12)
        Me.Label21.TabIndex = 34
        Me.Label21.Text = "编码："
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(120, 271)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(70, 24)
        Me.btnOK.TabIndex = 48
        Me.btnOK.Text = "确定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(202, 271)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(70, 24)
        Me.btnCancel.TabIndex = 49
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'numMax
        '
        Me.numMax.Location = New System.Drawing.Point(92, 183)
        Me.numMax.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.numMax.Name = "numMax"
        Me.numMax.Size = New System.Drawing.Size(120, 21)
        Me.numMax.TabIndex = 50
        '
        'lccInc
        '
        Me.lccInc.cacheName = "CarInc"
        Me.lccInc.comboxBackColor = System.Drawing.SystemColors.Window
        Me.lccInc.comboxForeColor = System.Drawing.SystemColors.WindowText
        Me.lccInc.Location = New System.Drawing.Point(92, 124)
        Me.lccInc.Name = "lccInc"
        Me.lccInc.Size = New System.Drawing.Size(294, 20)
        Me.lccInc.TabIndex = 47
        '
        'lccPhone
        '
        Me.lccPhone.cacheName = "CarPhone"
        Me.lccPhone.comboxBackColor = System.Drawing.SystemColors.Window
        Me.lccPhone.comboxForeColor = System.Drawing.SystemColors.WindowText
        Me.lccPhone.Location = New System.Drawing.Point(91, 96)
        Me.lccPhone.Name = "lccPhone"
        Me.lccPhone.Size = New System.Drawing.Size(191, 20)
        Me.lccPhone.TabIndex = 46
        '
        'lccMan
        '
        Me.lccMan.BackColor = System.Drawing.SystemColors.Control
        Me.lccMan.cacheName = "CarMan"
        Me.lccMan.comboxBackColor = System.Drawing.Color.Blue
        Me.lccMan.comboxForeColor = System.Drawing.Color.White
        Me.lccMan.Location = New System.Drawing.Point(92, 67)
        Me.lccMan.Name = "lccMan"
        Me.lccMan.Size = New System.Drawing.Size(191, 20)
        Me.lccMan.TabIndex = 45
        '
        'lccCarNo
        '
        Me.lccCarNo.BackColor = System.Drawing.SystemColors.Control
        Me.lccCarNo.cacheName = "CarNo"
        Me.lccCarNo.comboxBackColor = System.Drawing.Color.Blue
        Me.lccCarNo.comboxForeColor = System.Drawing.Color.White
        Me.lccCarNo.Location = New System.Drawing.Point(91, 40)
        Me.lccCarNo.Name = "lccCarNo"
        Me.lccCarNo.Size = New System.Drawing.Size(191, 20)
        Me.lccCarNo.TabIndex = 44
        '
        'lccCarID
        '
        Me.lccCarID.BackColor = System.Drawing.SystemColors.Control
        Me.lccCarID.cacheName = "CarID"
        Me.lccCarID.comboxBackColor = System.Drawing.Color.Blue
        Me.lccCarID.comboxForeColor = System.Drawing.Color.White
        Me.lccCarID.Location = New System.Drawing.Point(91, 12)
        Me.lccCarID.Name = "lccCarID"
        Me.lccCarID.Size = New System.Drawing.Size(191, 20)
        Me.lccCarID.TabIndex = 43
        '
        'FrmCarBaseModify
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(393, 301)
        Me.Controls.Add(Me.numMax)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lccInc)
        Me.Controls.Add(Me.lccPhone)
        Me.Controls.Add(Me.lccMan)
        Me.Controls.Add(Me.lccCarNo)
        Me.Controls.Add(Me.lccCarID)
        Me.Controls.Add(Me.cmbGoods)
        Me.Controls.Add(Me.txtRemark)
        Me.Controls.Add(Me.cmbState)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCarBaseModify"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "车基础数据编辑"
        CType(Me.numMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lccInc As DalnoLix.ListControlCache
    Friend WithEvents lccPhone As DalnoLix.ListControlCache
    Friend WithEvents lccMan As DalnoLix.ListControlCache
    Friend WithEvents lccCarNo As DalnoLix.ListControlCache
    Friend WithEvents lccCarID As DalnoLix.ListControlCache
    Public WithEvents cmbGoods As System.Windows.Forms.ComboBox
    Public WithEvents txtRemark As System.Windows.Forms.TextBox
    Public WithEvents cmbState As System.Windows.Forms.ComboBox
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents numMax As System.Windows.Forms.NumericUpDown

End Class

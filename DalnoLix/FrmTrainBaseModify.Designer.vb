<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTrainBaseModify
    Inherits System.Windows.Forms.Form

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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtTrainCode = New System.Windows.Forms.TextBox
        Me.txtFactory = New System.Windows.Forms.TextBox
        Me.txtOwner = New System.Windows.Forms.TextBox
        Me.txtContactPerson = New System.Windows.Forms.TextBox
        Me.txtRemark = New System.Windows.Forms.TextBox
        Me.dtpRepairTime = New System.Windows.Forms.DateTimePicker
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.NumUDWeightCarry = New System.Windows.Forms.NumericUpDown
        Me.NumUDWeightSelf = New System.Windows.Forms.NumericUpDown
        Me.ArcTrain1 = New DalnoLix.ArcTrain
        Me.dtpOutFactory = New System.Windows.Forms.DateTimePicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbState = New System.Windows.Forms.ComboBox
        Me.lblState = New System.Windows.Forms.Label
        CType(Me.NumUDWeightCarry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUDWeightSelf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcTrain1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "火车编号："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "生产厂家："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "自　　重："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(26, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "载　　重："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(38, 137)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "所有者："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(38, 165)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "驾驶员："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(26, 279)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "备　　注："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(2, 252)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(89, 12)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "最近维修日期："
        '
        'txtTrainCode
        '
        Me.txtTrainCode.Location = New System.Drawing.Point(97, 6)
        Me.txtTrainCode.Name = "txtTrainCode"
        Me.txtTrainCode.Size = New System.Drawing.Size(100, 21)
        Me.txtTrainCode.TabIndex = 1
        '
        'txtFactory
        '
        Me.txtFactory.Location = New System.Drawing.Point(97, 36)
        Me.txtFactory.Name = "txtFactory"
        Me.txtFactory.Size = New System.Drawing.Size(198, 21)
        Me.txtFactory.TabIndex = 2
        '
        'txtOwner
        '
        Me.txtOwner.Location = New System.Drawing.Point(97, 128)
        Me.txtOwner.Name = "txtOwner"
        Me.txtOwner.Size = New System.Drawing.Size(100, 21)
        Me.txtOwner.TabIndex = 5
        '
        'txtContactPerson
        '
        Me.txtContactPerson.Location = New System.Drawing.Point(97, 156)
        Me.txtContactPerson.Name = "txtContactPerson"
        Me.txtContactPerson.Size = New System.Drawing.Size(100, 21)
        Me.txtContactPerson.TabIndex = 6
        '
        'txtRemark
        '
        Me.txtRemark.Location = New System.Drawing.Point(97, 270)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(198, 21)
        Me.txtRemark.TabIndex = 9
        '
        'dtpRepairTime
        '
        Me.dtpRepairTime.Location = New System.Drawing.Point(95, 243)
        Me.dtpRepairTime.Name = "dtpRepairTime"
        Me.dtpRepairTime.Size = New System.Drawing.Size(121, 21)
        Me.dtpRepairTime.TabIndex = 8
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(78, 305)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 10
        Me.btnOK.Text = "确定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(168, 305)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'NumUDWeightCarry
        '
        Me.NumUDWeightCarry.DecimalPlaces = 4
        Me.NumUDWeightCarry.Location = New System.Drawing.Point(97, 96)
        Me.NumUDWeightCarry.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.NumUDWeightCarry.Name = "NumUDWeightCarry"
        Me.NumUDWeightCarry.Size = New System.Drawing.Size(100, 21)
        Me.NumUDWeightCarry.TabIndex = 4
        '
        'NumUDWeightSelf
        '
        Me.NumUDWeightSelf.DecimalPlaces = 4
        Me.NumUDWeightSelf.Location = New System.Drawing.Point(95, 69)
        Me.NumUDWeightSelf.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.NumUDWeightSelf.Name = "NumUDWeightSelf"
        Me.NumUDWeightSelf.Size = New System.Drawing.Size(102, 21)
        Me.NumUDWeightSelf.TabIndex = 3
        '
        'ArcTrain1
        '
        Me.ArcTrain1.DataSetName = "ArcTrain"
        Me.ArcTrain1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'dtpOutFactory
        '
        Me.dtpOutFactory.Location = New System.Drawing.Point(95, 212)
        Me.dtpOutFactory.Name = "dtpOutFactory"
        Me.dtpOutFactory.Size = New System.Drawing.Size(121, 21)
        Me.dtpOutFactory.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(26, 221)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "出厂日期："
        '
        'cmbState
        '
        Me.cmbState.FormattingEnabled = True
        Me.cmbState.Location = New System.Drawing.Point(96, 185)
        Me.cmbState.Name = "cmbState"
        Me.cmbState.Size = New System.Drawing.Size(108, 20)
        Me.cmbState.TabIndex = 21
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.Location = New System.Drawing.Point(49, 193)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(41, 12)
        Me.lblState.TabIndex = 22
        Me.lblState.Text = "状态："
        '
        'FrmTrainBaseModify
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(320, 345)
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.cmbState)
        Me.Controls.Add(Me.dtpOutFactory)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.NumUDWeightSelf)
        Me.Controls.Add(Me.NumUDWeightCarry)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.dtpRepairTime)
        Me.Controls.Add(Me.txtRemark)
        Me.Controls.Add(Me.txtContactPerson)
        Me.Controls.Add(Me.txtOwner)
        Me.Controls.Add(Me.txtFactory)
        Me.Controls.Add(Me.txtTrainCode)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTrainBaseModify"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "火车信息"
        CType(Me.NumUDWeightCarry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUDWeightSelf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcTrain1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTrainCode As System.Windows.Forms.TextBox
    Friend WithEvents txtFactory As System.Windows.Forms.TextBox
    Friend WithEvents txtOwner As System.Windows.Forms.TextBox
    Friend WithEvents txtContactPerson As System.Windows.Forms.TextBox
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents dtpRepairTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ArcTrain1 As DalnoLix.ArcTrain
    Friend WithEvents NumUDWeightCarry As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUDWeightSelf As System.Windows.Forms.NumericUpDown
    Friend WithEvents dtpOutFactory As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbState As System.Windows.Forms.ComboBox
    Friend WithEvents lblState As System.Windows.Forms.Label
End Class

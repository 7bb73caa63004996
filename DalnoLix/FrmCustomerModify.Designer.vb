<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCustomerModify
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SkinLabel17 = New System.Windows.Forms.Label
        Me.SkinLabel16 = New System.Windows.Forms.Label
        Me.SkinLabel15 = New System.Windows.Forms.Label
        Me.SkinLabel14 = New System.Windows.Forms.Label
        Me.SkinLabel13 = New System.Windows.Forms.Label
        Me.SkinLabel12 = New System.Windows.Forms.Label
        Me.SkinLabel11 = New System.Windows.Forms.Label
        Me.SkinLabel10 = New System.Windows.Forms.Label
        Me.SkinLabel9 = New System.Windows.Forms.Label
        Me.SkinLabel8 = New System.Windows.Forms.Label
        Me.txtPhone = New System.Windows.Forms.TextBox
        Me.txtContactPerson = New System.Windows.Forms.TextBox
        Me.txtBank = New System.Windows.Forms.TextBox
        Me.txtBankAccount = New System.Windows.Forms.TextBox
        Me.txtBusinessRegID = New System.Windows.Forms.TextBox
        Me.txtTaxregID = New System.Windows.Forms.TextBox
        Me.txtTaxID = New System.Windows.Forms.TextBox
        Me.txtRemark = New System.Windows.Forms.TextBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.cmbState = New System.Windows.Forms.ComboBox
        Me.cmbCustomerType = New System.Windows.Forms.ComboBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.SkinLabel7 = New System.Windows.Forms.Label
        Me.SkinLabel6 = New System.Windows.Forms.Label
        Me.SkinLabel5 = New System.Windows.Forms.Label
        Me.SkinLabel4 = New System.Windows.Forms.Label
        Me.SkinLabel3 = New System.Windows.Forms.Label
        Me.SkinLabel2 = New System.Windows.Forms.Label
        Me.SkinLabel1 = New System.Windows.Forms.Label
        Me.txtID = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.txtShortName = New System.Windows.Forms.TextBox
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.txtPostcode = New System.Windows.Forms.TextBox
        Me.BtnOK = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'SkinLabel17
        '
        Me.SkinLabel17.Location = New System.Drawing.Point(11, 136)
        Me.SkinLabel17.Name = "SkinLabel17"
        Me.SkinLabel17.Size = New System.Drawing.Size(53, 17)
        Me.SkinLabel17.TabIndex = 56
        Me.SkinLabel17.Text = "状态："
        '
        'SkinLabel16
        '
        Me.SkinLabel16.Location = New System.Drawing.Point(15, 191)
        Me.SkinLabel16.Name = "SkinLabel16"
        Me.SkinLabel16.Size = New System.Drawing.Size(43, 17)
        Me.SkinLabel16.TabIndex = 55
        Me.SkinLabel16.Text = "备注："
        '
        'SkinLabel15
        '
        Me.SkinLabel15.Location = New System.Drawing.Point(258, 188)
        Me.SkinLabel15.Name = "SkinLabel15"
        Me.SkinLabel15.Size = New System.Drawing.Size(72, 17)
        Me.SkinLabel15.TabIndex = 54
        Me.SkinLabel15.Text = "税务号："
        '
        'SkinLabel14
        '
        Me.SkinLabel14.Location = New System.Drawing.Point(258, 163)
        Me.SkinLabel14.Name = "SkinLabel14"
        Me.SkinLabel14.Size = New System.Drawing.Size(79, 17)
        Me.SkinLabel14.TabIndex = 53
        Me.SkinLabel14.Text = "税务登记号："
        '
        'SkinLabel13
        '
        Me.SkinLabel13.Location = New System.Drawing.Point(258, 137)
        Me.SkinLabel13.Name = "SkinLabel13"
        Me.SkinLabel13.Size = New System.Drawing.Size(79, 17)
        Me.SkinLabel13.TabIndex = 52
        Me.SkinLabel13.Text = "工商登记号："
        '
        'SkinLabel12
        '
        Me.SkinLabel12.Location = New System.Drawing.Point(258, 112)
        Me.SkinLabel12.Name = "SkinLabel12"
        Me.SkinLabel12.Size = New System.Drawing.Size(72, 17)
        Me.SkinLabel12.TabIndex = 51
        Me.SkinLabel12.Text = "银行帐号："
        '
        'SkinLabel11
        '
        Me.SkinLabel11.Location = New System.Drawing.Point(258, 85)
        Me.SkinLabel11.Name = "SkinLabel11"
        Me.SkinLabel11.Size = New System.Drawing.Size(72, 17)
        Me.SkinLabel11.TabIndex = 50
        Me.SkinLabel11.Text = "开户行："
        '
        'SkinLabel10
        '
        Me.SkinLabel10.Location = New System.Drawing.Point(258, 62)
        Me.SkinLabel10.Name = "SkinLabel10"
        Me.SkinLabel10.Size = New System.Drawing.Size(62, 17)
        Me.SkinLabel10.TabIndex = 49
        Me.SkinLabel10.Text = "Email:"
        '
        'SkinLabel9
        '
        Me.SkinLabel9.Location = New System.Drawing.Point(258, 34)
        Me.SkinLabel9.Name = "SkinLabel9"
        Me.SkinLabel9.Size = New System.Drawing.Size(62, 17)
        Me.SkinLabel9.TabIndex = 48
        Me.SkinLabel9.Text = "联系人："
        '
        'SkinLabel8
        '
        Me.SkinLabel8.Location = New System.Drawing.Point(258, 7)
        Me.SkinLabel8.Name = "SkinLabel8"
        Me.SkinLabel8.Size = New System.Drawing.Size(72, 21)
        Me.SkinLabel8.TabIndex = 47
        Me.SkinLabel8.Text = "电话号码："
        '
        'txtPhone
        '
        Me.txtPhone.AcceptsReturn = True
        Me.txtPhone.BackColor = System.Drawing.SystemColors.Window
        Me.txtPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhone.Location = New System.Drawing.Point(336, 7)
        Me.txtPhone.MaxLength = 20
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPhone.Size = New System.Drawing.Size(139, 21)
        Me.txtPhone.TabIndex = 37
        '
        'txtContactPerson
        '
        Me.txtContactPerson.AcceptsReturn = True
        Me.txtContactPerson.BackColor = System.Drawing.Color.White
        Me.txtContactPerson.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactPerson.ForeColor = System.Drawing.Color.Black
        Me.txtContactPerson.Location = New System.Drawing.Point(336, 33)
        Me.txtContactPerson.MaxLength = 20
        Me.txtContactPerson.Name = "txtContactPerson"
        Me.txtContactPerson.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactPerson.Size = New System.Drawing.Size(139, 21)
        Me.txtContactPerson.TabIndex = 38
        '
        'txtBank
        '
        Me.txtBank.AcceptsReturn = True
        Me.txtBank.BackColor = System.Drawing.SystemColors.Window
        Me.txtBank.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBank.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBank.Location = New System.Drawing.Point(336, 84)
        Me.txtBank.MaxLength = 50
        Me.txtBank.Name = "txtBank"
        Me.txtBank.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBank.Size = New System.Drawing.Size(181, 21)
        Me.txtBank.TabIndex = 40
        '
        'txtBankAccount
        '
        Me.txtBankAccount.AcceptsReturn = True
        Me.txtBankAccount.BackColor = System.Drawing.SystemColors.Window
        Me.txtBankAccount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBankAccount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBankAccount.Location = New System.Drawing.Point(336, 110)
        Me.txtBankAccount.MaxLength = 30
        Me.txtBankAccount.Name = "txtBankAccount"
        Me.txtBankAccount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBankAccount.Size = New System.Drawing.Size(181, 21)
        Me.txtBankAccount.TabIndex = 41
        '
        'txtBusinessRegID
        '
        Me.txtBusinessRegID.AcceptsReturn = True
        Me.txtBusinessRegID.BackColor = System.Drawing.SystemColors.Window
        Me.txtBusinessRegID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBusinessRegID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBusinessRegID.Location = New System.Drawing.Point(336, 137)
        Me.txtBusinessRegID.MaxLength = 30
        Me.txtBusinessRegID.Name = "txtBusinessRegID"
        Me.txtBusinessRegID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBusinessRegID.Size = New System.Drawing.Size(181, 21)
        Me.txtBusinessRegID.TabIndex = 42
        '
        'txtTaxregID
        '
        Me.txtTaxregID.AcceptsReturn = True
        Me.txtTaxregID.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaxregID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaxregID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaxregID.Location = New System.Drawing.Point(336, 162)
        Me.txtTaxregID.MaxLength = 30
        Me.txtTaxregID.Name = "txtTaxregID"
        Me.txtTaxregID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaxregID.Size = New System.Drawing.Size(181, 21)
        Me.txtTaxregID.TabIndex = 43
        '
        'txtTaxID
        '
        Me.txtTaxID.AcceptsReturn = True
        Me.txtTaxID.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaxID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaxID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaxID.Location = New System.Drawing.Point(336, 187)
        Me.txtTaxID.MaxLength = 30
        Me.txtTaxID.Name = "txtTaxID"
        Me.txtTaxID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaxID.Size = New System.Drawing.Size(181, 21)
        Me.txtTaxID.TabIndex = 44
        '
        'txtRemark
        '
        Me.txtRemark.AcceptsReturn = True
        Me.txtRemark.BackColor = System.Drawing.SystemColors.Window
        Me.txtRemark.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRemark.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRemark.Location = New System.Drawing.Point(73, 191)
        Me.txtRemark.MaxLength = 100
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRemark.Size = New System.Drawing.Size(150, 21)
        Me.txtRemark.TabIndex = 45
        '
        'txtEmail
        '
        Me.txtEmail.AcceptsReturn = True
        Me.txtEmail.BackColor = System.Drawing.Color.White
        Me.txtEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmail.ForeColor = System.Drawing.Color.Black
        Me.txtEmail.Location = New System.Drawing.Point(336, 58)
        Me.txtEmail.MaxLength = 50
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmail.Size = New System.Drawing.Size(139, 21)
        Me.txtEmail.TabIndex = 39
        '
        'cmbState
        '
        Me.cmbState.BackColor = System.Drawing.Color.Blue
        Me.cmbState.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbState.ForeColor = System.Drawing.Color.White
        Me.cmbState.Location = New System.Drawing.Point(74, 138)
        Me.cmbState.Name = "cmbState"
        Me.cmbState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbState.Size = New System.Drawing.Size(96, 20)
        Me.cmbState.TabIndex = 46
        '
        'cmbCustomerType
        '
        Me.cmbCustomerType.BackColor = System.Drawing.Color.Blue
        Me.cmbCustomerType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbCustomerType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustomerType.ForeColor = System.Drawing.Color.White
        Me.cmbCustomerType.Location = New System.Drawing.Point(74, 112)
        Me.cmbCustomerType.Name = "cmbCustomerType"
        Me.cmbCustomerType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbCustomerType.Size = New System.Drawing.Size(149, 20)
        Me.cmbCustomerType.TabIndex = 61
        '
        'txtPassword
        '
        Me.txtPassword.AcceptsReturn = True
        Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPassword.Location = New System.Drawing.Point(74, 86)
        Me.txtPassword.MaxLength = 10
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPassword.Size = New System.Drawing.Size(149, 21)
        Me.txtPassword.TabIndex = 60
        '
        'SkinLabel7
        '
        Me.SkinLabel7.Location = New System.Drawing.Point(15, 163)
        Me.SkinLabel7.Name = "SkinLabel7"
        Me.SkinLabel7.Size = New System.Drawing.Size(46, 18)
        Me.SkinLabel7.TabIndex = 70
        Me.SkinLabel7.Text = "邮编："
        '
        'SkinLabel6
        '
        Me.SkinLabel6.Location = New System.Drawing.Point(12, 224)
        Me.SkinLabel6.Name = "SkinLabel6"
        Me.SkinLabel6.Size = New System.Drawing.Size(46, 18)
        Me.SkinLabel6.TabIndex = 69
        Me.SkinLabel6.Text = "地址："
        '
        'SkinLabel5
        '
        Me.SkinLabel5.Location = New System.Drawing.Point(12, 112)
        Me.SkinLabel5.Name = "SkinLabel5"
        Me.SkinLabel5.Size = New System.Drawing.Size(68, 18)
        Me.SkinLabel5.TabIndex = 68
        Me.SkinLabel5.Text = "客户类型："
        '
        'SkinLabel4
        '
        Me.SkinLabel4.Location = New System.Drawing.Point(12, 59)
        Me.SkinLabel4.Name = "SkinLabel4"
        Me.SkinLabel4.Size = New System.Drawing.Size(52, 17)
        Me.SkinLabel4.TabIndex = 67
        Me.SkinLabel4.Text = "快捷键："
        '
        'SkinLabel3
        '
        Me.SkinLabel3.Location = New System.Drawing.Point(12, 34)
        Me.SkinLabel3.Name = "SkinLabel3"
        Me.SkinLabel3.Size = New System.Drawing.Size(46, 17)
        Me.SkinLabel3.TabIndex = 66
        Me.SkinLabel3.Text = "名称："
        '
        'SkinLabel2
        '
        Me.SkinLabel2.Location = New System.Drawing.Point(12, 8)
        Me.SkinLabel2.Name = "SkinLabel2"
        Me.SkinLabel2.Size = New System.Drawing.Size(52, 17)
        Me.SkinLabel2.TabIndex = 65
        Me.SkinLabel2.Text = "编号："
        '
        'SkinLabel1
        '
        Me.SkinLabel1.Location = New System.Drawing.Point(12, 85)
        Me.SkinLabel1.Name = "SkinLabel1"
        Me.SkinLabel1.Size = New System.Drawing.Size(46, 17)
        Me.SkinLabel1.TabIndex = 64
        Me.SkinLabel1.Text = "密码："
        '
        'txtID
        '
        Me.txtID.AcceptsReturn = True
        Me.txtID.BackColor = System.Drawing.Color.Blue
        Me.txtID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtID.ForeColor = System.Drawing.Color.White
        Me.txtID.Location = New System.Drawing.Point(74, 9)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtID.Size = New System.Drawing.Size(127, 21)
        Me.txtID.TabIndex = 57
        '
        'txtName
        '
        Me.txtName.AcceptsReturn = True
        Me.txtName.BackColor = System.Drawing.Color.Blue
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.ForeColor = System.Drawing.Color.White
        Me.txtName.Location = New System.Drawing.Point(74, 34)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.Size = New System.Drawing.Size(169, 21)
        Me.txtName.TabIndex = 58
        '
        'txtShortName
        '
        Me.txtShortName.AcceptsReturn = True
        Me.txtShortName.BackColor = System.Drawing.Color.White
        Me.txtShortName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShortName.ForeColor = System.Drawing.Color.Black
        Me.txtShortName.Location = New System.Drawing.Point(74, 60)
        Me.txtShortName.MaxLength = 12
        Me.txtShortName.Name = "txtShortName"
        Me.txtShortName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtShortName.Size = New System.Drawing.Size(78, 21)
        Me.txtShortName.TabIndex = 59
        '
        'txtAddress
        '
        Me.txtAddress.AcceptsReturn = True
        Me.txtAddress.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddress.Location = New System.Drawing.Point(73, 224)
        Me.txtAddress.MaxLength = 50
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddress.Size = New System.Drawing.Size(440, 21)
        Me.txtAddress.TabIndex = 62
        '
        'txtPostcode
        '
        Me.txtPostcode.AcceptsReturn = True
        Me.txtPostcode.BackColor = System.Drawing.SystemColors.Window
        Me.txtPostcode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPostcode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPostcode.Location = New System.Drawing.Point(73, 164)
        Me.txtPostcode.MaxLength = 6
        Me.txtPostcode.Name = "txtPostcode"
        Me.txtPostcode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPostcode.Size = New System.Drawing.Size(97, 21)
        Me.txtPostcode.TabIndex = 63
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(148, 264)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 71
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(262, 264)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 72
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'FrmCustomerModify
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(525, 291)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.cmbCustomerType)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.SkinLabel7)
        Me.Controls.Add(Me.SkinLabel6)
        Me.Controls.Add(Me.SkinLabel5)
        Me.Controls.Add(Me.SkinLabel4)
        Me.Controls.Add(Me.SkinLabel3)
        Me.Controls.Add(Me.SkinLabel2)
        Me.Controls.Add(Me.SkinLabel1)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.txtShortName)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.txtPostcode)
        Me.Controls.Add(Me.SkinLabel17)
        Me.Controls.Add(Me.SkinLabel16)
        Me.Controls.Add(Me.SkinLabel15)
        Me.Controls.Add(Me.SkinLabel14)
        Me.Controls.Add(Me.SkinLabel13)
        Me.Controls.Add(Me.SkinLabel12)
        Me.Controls.Add(Me.SkinLabel11)
        Me.Controls.Add(Me.SkinLabel10)
        Me.Controls.Add(Me.SkinLabel9)
        Me.Controls.Add(Me.SkinLabel8)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.txtContactPerson)
        Me.Controls.Add(Me.txtBank)
        Me.Controls.Add(Me.txtBankAccount)
        Me.Controls.Add(Me.txtBusinessRegID)
        Me.Controls.Add(Me.txtTaxregID)
        Me.Controls.Add(Me.txtTaxID)
        Me.Controls.Add(Me.txtRemark)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.cmbState)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCustomerModify"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "客户基础数据编辑"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents SkinLabel17 As System.Windows.Forms.Label
    Public WithEvents SkinLabel16 As System.Windows.Forms.Label
    Public WithEvents SkinLabel15 As System.Windows.Forms.Label
    Public WithEvents SkinLabel14 As System.Windows.Forms.Label
    Public WithEvents SkinLabel13 As System.Windows.Forms.Label
    Public WithEvents SkinLabel12 As System.Windows.Forms.Label
    Public WithEvents SkinLabel11 As System.Windows.Forms.Label
    Public WithEvents SkinLabel10 As System.Windows.Forms.Label
    Public WithEvents SkinLabel9 As System.Windows.Forms.Label
    Public WithEvents SkinLabel8 As System.Windows.Forms.Label
    Public WithEvents txtPhone As System.Windows.Forms.TextBox
    Public WithEvents txtContactPerson As System.Windows.Forms.TextBox
    Public WithEvents txtBank As System.Windows.Forms.TextBox
    Public WithEvents txtBankAccount As System.Windows.Forms.TextBox
    Public WithEvents txtBusinessRegID As System.Windows.Forms.TextBox
    Public WithEvents txtTaxregID As System.Windows.Forms.TextBox
    Public WithEvents txtTaxID As System.Windows.Forms.TextBox
    Public WithEvents txtRemark As System.Windows.Forms.TextBox
    Public WithEvents txtEmail As System.Windows.Forms.TextBox
    Public WithEvents cmbState As System.Windows.Forms.ComboBox
    Public WithEvents cmbCustomerType As System.Windows.Forms.ComboBox
    Public WithEvents txtPassword As System.Windows.Forms.TextBox
    Public WithEvents SkinLabel7 As System.Windows.Forms.Label
    Public WithEvents SkinLabel6 As System.Windows.Forms.Label
    Public WithEvents SkinLabel5 As System.Windows.Forms.Label
    Public WithEvents SkinLabel4 As System.Windows.Forms.Label
    Public WithEvents SkinLabel3 As System.Windows.Forms.Label
    Public WithEvents SkinLabel2 As System.Windows.Forms.Label
    Public WithEvents SkinLabel1 As System.Windows.Forms.Label
    Public WithEvents txtID As System.Windows.Forms.TextBox
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents txtShortName As System.Windows.Forms.TextBox
    Public WithEvents txtAddress As System.Windows.Forms.TextBox
    Public WithEvents txtPostcode As System.Windows.Forms.TextBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class

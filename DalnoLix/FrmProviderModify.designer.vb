<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProviderModify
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
        Me.components = New System.ComponentModel.Container
        Dim ProviderIDLabel As System.Windows.Forms.Label
        Dim ProviderNameLabel As System.Windows.Forms.Label
        Dim ProvidershortnameLabel As System.Windows.Forms.Label
        Dim PasswordLabel As System.Windows.Forms.Label
        Dim AddressLabel As System.Windows.Forms.Label
        Dim TelnoLabel As System.Windows.Forms.Label
        Dim PostcodeLabel As System.Windows.Forms.Label
        Dim ContactpersonLabel As System.Windows.Forms.Label
        Dim EmailLabel As System.Windows.Forms.Label
        Dim OtherContactModeLabel As System.Windows.Forms.Label
        Dim BanknameLabel As System.Windows.Forms.Label
        Dim BankaccountLabel As System.Windows.Forms.Label
        Dim BusinessregidLabel As System.Windows.Forms.Label
        Dim TaxregidLabel As System.Windows.Forms.Label
        Dim TaxidLabel As System.Windows.Forms.Label
        Dim StateLabel As System.Windows.Forms.Label
        Dim RemarkLabel As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Me.ProviderIDTextBox = New System.Windows.Forms.TextBox
        Me.ProviderNameTextBox = New System.Windows.Forms.TextBox
        Me.ProvidershortnameTextBox = New System.Windows.Forms.TextBox
        Me.PasswordTextBox = New System.Windows.Forms.TextBox
        Me.AddressTextBox = New System.Windows.Forms.TextBox
        Me.TelnoTextBox = New System.Windows.Forms.TextBox
        Me.PostcodeTextBox = New System.Windows.Forms.TextBox
        Me.ContactpersonTextBox = New System.Windows.Forms.TextBox
        Me.EmailTextBox = New System.Windows.Forms.TextBox
        Me.OtherContactModeTextBox = New System.Windows.Forms.TextBox
        Me.BanknameTextBox = New System.Windows.Forms.TextBox
        Me.BankaccountTextBox = New System.Windows.Forms.TextBox
        Me.BusinessregidTextBox = New System.Windows.Forms.TextBox
        Me.TaxregidTextBox = New System.Windows.Forms.TextBox
        Me.TaxidTextBox = New System.Windows.Forms.TextBox
        Me.RemarkTextBox = New System.Windows.Forms.TextBox
        Me.BtnOK = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.cmbState = New System.Windows.Forms.ComboBox
        Me.DSSomsBaseB_ArcProvidersDataTableBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.xBegin = New System.Windows.Forms.DateTimePicker
        Me.xEnd = New System.Windows.Forms.DateTimePicker
        ProviderIDLabel = New System.Windows.Forms.Label
        ProviderNameLabel = New System.Windows.Forms.Label
        ProvidershortnameLabel = New System.Windows.Forms.Label
        PasswordLabel = New System.Windows.Forms.Label
        AddressLabel = New System.Windows.Forms.Label
        TelnoLabel = New System.Windows.Forms.Label
        PostcodeLabel = New System.Windows.Forms.Label
        ContactpersonLabel = New System.Windows.Forms.Label
        EmailLabel = New System.Windows.Forms.Label
        OtherContactModeLabel = New System.Windows.Forms.Label
        BanknameLabel = New System.Windows.Forms.Label
        BankaccountLabel = New System.Windows.Forms.Label
        BusinessregidLabel = New System.Windows.Forms.Label
        TaxregidLabel = New System.Windows.Forms.Label
        TaxidLabel = New System.Windows.Forms.Label
        StateLabel = New System.Windows.Forms.Label
        RemarkLabel = New System.Windows.Forms.Label
        Label1 = New System.Windows.Forms.Label
        Label2 = New System.Windows.Forms.Label
        CType(Me.DSSomsBaseB_ArcProvidersDataTableBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProviderIDLabel
        '
        ProviderIDLabel.AutoSize = True
        ProviderIDLabel.Location = New System.Drawing.Point(21, 9)
        ProviderIDLabel.Name = "ProviderIDLabel"
        ProviderIDLabel.Size = New System.Drawing.Size(65, 12)
        ProviderIDLabel.TabIndex = 1
        ProviderIDLabel.Text = "货主编号："
        '
        'ProviderNameLabel
        '
        ProviderNameLabel.AutoSize = True
        ProviderNameLabel.Location = New System.Drawing.Point(21, 36)
        ProviderNameLabel.Name = "ProviderNameLabel"
        ProviderNameLabel.Size = New System.Drawing.Size(65, 12)
        ProviderNameLabel.TabIndex = 3
        ProviderNameLabel.Text = "货主姓名："
        '
        'ProvidershortnameLabel
        '
        ProvidershortnameLabel.AutoSize = True
        ProvidershortnameLabel.Location = New System.Drawing.Point(21, 63)
        ProvidershortnameLabel.Name = "ProvidershortnameLabel"
        ProvidershortnameLabel.Size = New System.Drawing.Size(89, 12)
        ProvidershortnameLabel.TabIndex = 5
        ProvidershortnameLabel.Text = "货主快捷方式："
        '
        'PasswordLabel
        '
        PasswordLabel.AutoSize = True
        PasswordLabel.Location = New System.Drawing.Point(21, 90)
        PasswordLabel.Name = "PasswordLabel"
        PasswordLabel.Size = New System.Drawing.Size(41, 12)
        PasswordLabel.TabIndex = 7
        PasswordLabel.Text = "密码："
        '
        'AddressLabel
        '
        AddressLabel.AutoSize = True
        AddressLabel.Location = New System.Drawing.Point(21, 117)
        AddressLabel.Name = "AddressLabel"
        AddressLabel.Size = New System.Drawing.Size(41, 12)
        AddressLabel.TabIndex = 9
        AddressLabel.Text = "地址："
        '
        'TelnoLabel
        '
        TelnoLabel.AutoSize = True
        TelnoLabel.Location = New System.Drawing.Point(21, 144)
        TelnoLabel.Name = "TelnoLabel"
        TelnoLabel.Size = New System.Drawing.Size(41, 12)
        TelnoLabel.TabIndex = 11
        TelnoLabel.Text = "电话："
        '
        'PostcodeLabel
        '
        PostcodeLabel.AutoSize = True
        PostcodeLabel.Location = New System.Drawing.Point(21, 171)
        PostcodeLabel.Name = "PostcodeLabel"
        PostcodeLabel.Size = New System.Drawing.Size(41, 12)
        PostcodeLabel.TabIndex = 13
        PostcodeLabel.Text = "邮编："
        '
        'ContactpersonLabel
        '
        ContactpersonLabel.AutoSize = True
        ContactpersonLabel.Location = New System.Drawing.Point(21, 198)
        ContactpersonLabel.Name = "ContactpersonLabel"
        ContactpersonLabel.Size = New System.Drawing.Size(53, 12)
        ContactpersonLabel.TabIndex = 15
        ContactpersonLabel.Text = "联系人："
        '
        'EmailLabel
        '
        EmailLabel.AutoSize = True
        EmailLabel.Location = New System.Drawing.Point(21, 225)
        EmailLabel.Name = "EmailLabel"
        EmailLabel.Size = New System.Drawing.Size(65, 12)
        EmailLabel.TabIndex = 17
        EmailLabel.Text = "电子邮件："
        '
        'OtherContactModeLabel
        '
        OtherContactModeLabel.AutoSize = True
        OtherContactModeLabel.Location = New System.Drawing.Point(272, 9)
        OtherContactModeLabel.Name = "OtherContactModeLabel"
        OtherContactModeLabel.Size = New System.Drawing.Size(89, 12)
        OtherContactModeLabel.TabIndex = 19
        OtherContactModeLabel.Text = "其他联系方式："
        '
        'BanknameLabel
        '
        BanknameLabel.AutoSize = True
        BanknameLabel.Location = New System.Drawing.Point(272, 36)
        BanknameLabel.Name = "BanknameLabel"
        BanknameLabel.Size = New System.Drawing.Size(53, 12)
        BanknameLabel.TabIndex = 21
        BanknameLabel.Text = "开户行："
        '
        'BankaccountLabel
        '
        BankaccountLabel.AutoSize = True
        BankaccountLabel.Location = New System.Drawing.Point(272, 63)
        BankaccountLabel.Name = "BankaccountLabel"
        BankaccountLabel.Size = New System.Drawing.Size(41, 12)
        BankaccountLabel.TabIndex = 23
        BankaccountLabel.Text = "账号："
        '
        'BusinessregidLabel
        '
        BusinessregidLabel.AutoSize = True
        BusinessregidLabel.Location = New System.Drawing.Point(272, 90)
        BusinessregidLabel.Name = "BusinessregidLabel"
        BusinessregidLabel.Size = New System.Drawing.Size(77, 12)
        BusinessregidLabel.TabIndex = 25
        BusinessregidLabel.Text = "工商登记号："
        '
        'TaxregidLabel
        '
        TaxregidLabel.AutoSize = True
        TaxregidLabel.Location = New System.Drawing.Point(272, 117)
        TaxregidLabel.Name = "TaxregidLabel"
        TaxregidLabel.Size = New System.Drawing.Size(77, 12)
        TaxregidLabel.TabIndex = 27
        TaxregidLabel.Text = "税务登记号："
        '
        'TaxidLabel
        '
        TaxidLabel.AutoSize = True
        TaxidLabel.Location = New System.Drawing.Point(272, 144)
        TaxidLabel.Name = "TaxidLabel"
        TaxidLabel.Size = New System.Drawing.Size(53, 12)
        TaxidLabel.TabIndex = 29
        TaxidLabel.Text = "税务号："
        '
        'StateLabel
        '
        StateLabel.AutoSize = True
        StateLabel.Location = New System.Drawing.Point(272, 171)
        StateLabel.Name = "StateLabel"
        StateLabel.Size = New System.Drawing.Size(41, 12)
        StateLabel.TabIndex = 31
        StateLabel.Text = "状态："
        '
        'RemarkLabel
        '
        RemarkLabel.AutoSize = True
        RemarkLabel.Location = New System.Drawing.Point(21, 264)
        RemarkLabel.Name = "RemarkLabel"
        RemarkLabel.Size = New System.Drawing.Size(41, 12)
        RemarkLabel.TabIndex = 33
        RemarkLabel.Text = "备注："
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(272, 198)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(65, 12)
        Label1.TabIndex = 42
        Label1.Text = "开始时间："
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(272, 225)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(65, 12)
        Label2.TabIndex = 43
        Label2.Text = "结束时间："
        '
        'ProviderIDTextBox
        '
        Me.ProviderIDTextBox.BackColor = System.Drawing.Color.Blue
        Me.ProviderIDTextBox.ForeColor = System.Drawing.SystemColors.Window
        Me.ProviderIDTextBox.Location = New System.Drawing.Point(110, 6)
        Me.ProviderIDTextBox.Name = "ProviderIDTextBox"
        Me.ProviderIDTextBox.Size = New System.Drawing.Size(156, 21)
        Me.ProviderIDTextBox.TabIndex = 2
        '
        'ProviderNameTextBox
        '
        Me.ProviderNameTextBox.BackColor = System.Drawing.Color.Blue
        Me.ProviderNameTextBox.ForeColor = System.Drawing.SystemColors.Window
        Me.ProviderNameTextBox.Location = New System.Drawing.Point(110, 33)
        Me.ProviderNameTextBox.Name = "ProviderNameTextBox"
        Me.ProviderNameTextBox.Size = New System.Drawing.Size(156, 21)
        Me.ProviderNameTextBox.TabIndex = 4
        '
        'ProvidershortnameTextBox
        '
        Me.ProvidershortnameTextBox.Location = New System.Drawing.Point(110, 60)
        Me.ProvidershortnameTextBox.MaxLength = 20
        Me.ProvidershortnameTextBox.Name = "ProvidershortnameTextBox"
        Me.ProvidershortnameTextBox.Size = New System.Drawing.Size(156, 21)
        Me.ProvidershortnameTextBox.TabIndex = 6
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Location = New System.Drawing.Point(110, 87)
        Me.PasswordTextBox.MaxLength = 10
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.Size = New System.Drawing.Size(156, 21)
        Me.PasswordTextBox.TabIndex = 8
        '
        'AddressTextBox
        '
        Me.AddressTextBox.Location = New System.Drawing.Point(110, 117)
        Me.AddressTextBox.MaxLength = 25
        Me.AddressTextBox.Name = "AddressTextBox"
        Me.AddressTextBox.Size = New System.Drawing.Size(156, 21)
        Me.AddressTextBox.TabIndex = 10
        '
        'TelnoTextBox
        '
        Me.TelnoTextBox.Location = New System.Drawing.Point(110, 141)
        Me.TelnoTextBox.MaxLength = 20
        Me.TelnoTextBox.Name = "TelnoTextBox"
        Me.TelnoTextBox.Size = New System.Drawing.Size(156, 21)
        Me.TelnoTextBox.TabIndex = 12
        '
        'PostcodeTextBox
        '
        Me.PostcodeTextBox.Location = New System.Drawing.Point(110, 167)
        Me.PostcodeTextBox.MaxLength = 6
        Me.PostcodeTextBox.Name = "PostcodeTextBox"
        Me.PostcodeTextBox.Size = New System.Drawing.Size(156, 21)
        Me.PostcodeTextBox.TabIndex = 14
        '
        'ContactpersonTextBox
        '
        Me.ContactpersonTextBox.Location = New System.Drawing.Point(110, 194)
        Me.ContactpersonTextBox.MaxLength = 10
        Me.ContactpersonTextBox.Name = "ContactpersonTextBox"
        Me.ContactpersonTextBox.Size = New System.Drawing.Size(156, 21)
        Me.ContactpersonTextBox.TabIndex = 16
        '
        'EmailTextBox
        '
        Me.EmailTextBox.Location = New System.Drawing.Point(110, 221)
        Me.EmailTextBox.MaxLength = 25
        Me.EmailTextBox.Name = "EmailTextBox"
        Me.EmailTextBox.Size = New System.Drawing.Size(156, 21)
        Me.EmailTextBox.TabIndex = 18
        '
        'OtherContactModeTextBox
        '
        Me.OtherContactModeTextBox.Location = New System.Drawing.Point(361, 6)
        Me.OtherContactModeTextBox.MaxLength = 25
        Me.OtherContactModeTextBox.Name = "OtherContactModeTextBox"
        Me.OtherContactModeTextBox.Size = New System.Drawing.Size(156, 21)
        Me.OtherContactModeTextBox.TabIndex = 20
        '
        'BanknameTextBox
        '
        Me.BanknameTextBox.Location = New System.Drawing.Point(361, 33)
        Me.BanknameTextBox.MaxLength = 30
        Me.BanknameTextBox.Name = "BanknameTextBox"
        Me.BanknameTextBox.Size = New System.Drawing.Size(156, 21)
        Me.BanknameTextBox.TabIndex = 22
        '
        'BankaccountTextBox
        '
        Me.BankaccountTextBox.Location = New System.Drawing.Point(361, 60)
        Me.BankaccountTextBox.MaxLength = 30
        Me.BankaccountTextBox.Name = "BankaccountTextBox"
        Me.BankaccountTextBox.Size = New System.Drawing.Size(156, 21)
        Me.BankaccountTextBox.TabIndex = 24
        '
        'BusinessregidTextBox
        '
        Me.BusinessregidTextBox.Location = New System.Drawing.Point(361, 87)
        Me.BusinessregidTextBox.MaxLength = 30
        Me.BusinessregidTextBox.Name = "BusinessregidTextBox"
        Me.BusinessregidTextBox.Size = New System.Drawing.Size(156, 21)
        Me.BusinessregidTextBox.TabIndex = 26
        '
        'TaxregidTextBox
        '
        Me.TaxregidTextBox.Location = New System.Drawing.Point(361, 114)
        Me.TaxregidTextBox.MaxLength = 30
        Me.TaxregidTextBox.Name = "TaxregidTextBox"
        Me.TaxregidTextBox.Size = New System.Drawing.Size(156, 21)
        Me.TaxregidTextBox.TabIndex = 28
        '
        'TaxidTextBox
        '
        Me.TaxidTextBox.Location = New System.Drawing.Point(361, 141)
        Me.TaxidTextBox.MaxLength = 30
        Me.TaxidTextBox.Name = "TaxidTextBox"
        Me.TaxidTextBox.Size = New System.Drawing.Size(156, 21)
        Me.TaxidTextBox.TabIndex = 30
        '
        'RemarkTextBox
        '
        Me.RemarkTextBox.Location = New System.Drawing.Point(110, 249)
        Me.RemarkTextBox.MaxLength = 50
        Me.RemarkTextBox.Multiline = True
        Me.RemarkTextBox.Name = "RemarkTextBox"
        Me.RemarkTextBox.Size = New System.Drawing.Size(407, 46)
        Me.RemarkTextBox.TabIndex = 34
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(184, 306)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(87, 36)
        Me.BtnOK.TabIndex = 39
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(299, 306)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(82, 36)
        Me.BtnCancel.TabIndex = 40
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'cmbState
        '
        Me.cmbState.BackColor = System.Drawing.Color.Blue
        Me.cmbState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbState.ForeColor = System.Drawing.SystemColors.Window
        Me.cmbState.FormattingEnabled = True
        Me.cmbState.Location = New System.Drawing.Point(361, 167)
        Me.cmbState.Name = "cmbState"
        Me.cmbState.Size = New System.Drawing.Size(156, 20)
        Me.cmbState.TabIndex = 41
        '
        'DSSomsBaseB_ArcProvidersDataTableBindingSource
        '
        Me.DSSomsBaseB_ArcProvidersDataTableBindingSource.DataSource = GetType(DalnoLix.DSArcProviders.ArcProvidersDataTable)
        '
        'xBegin
        '
        Me.xBegin.Location = New System.Drawing.Point(363, 194)
        Me.xBegin.Name = "xBegin"
        Me.xBegin.Size = New System.Drawing.Size(137, 21)
        Me.xBegin.TabIndex = 44
        '
        'xEnd
        '
        Me.xEnd.Location = New System.Drawing.Point(363, 221)
        Me.xEnd.Name = "xEnd"
        Me.xEnd.Size = New System.Drawing.Size(137, 21)
        Me.xEnd.TabIndex = 45
        '
        'FrmProviderModify
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(538, 348)
        Me.Controls.Add(Me.xEnd)
        Me.Controls.Add(Me.xBegin)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Label1)
        Me.Controls.Add(Me.cmbState)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(ProviderIDLabel)
        Me.Controls.Add(Me.ProviderIDTextBox)
        Me.Controls.Add(ProviderNameLabel)
        Me.Controls.Add(Me.ProviderNameTextBox)
        Me.Controls.Add(ProvidershortnameLabel)
        Me.Controls.Add(Me.ProvidershortnameTextBox)
        Me.Controls.Add(PasswordLabel)
        Me.Controls.Add(Me.PasswordTextBox)
        Me.Controls.Add(AddressLabel)
        Me.Controls.Add(Me.AddressTextBox)
        Me.Controls.Add(TelnoLabel)
        Me.Controls.Add(Me.TelnoTextBox)
        Me.Controls.Add(PostcodeLabel)
        Me.Controls.Add(Me.PostcodeTextBox)
        Me.Controls.Add(ContactpersonLabel)
        Me.Controls.Add(Me.ContactpersonTextBox)
        Me.Controls.Add(EmailLabel)
        Me.Controls.Add(Me.EmailTextBox)
        Me.Controls.Add(OtherContactModeLabel)
        Me.Controls.Add(Me.OtherContactModeTextBox)
        Me.Controls.Add(BanknameLabel)
        Me.Controls.Add(Me.BanknameTextBox)
        Me.Controls.Add(BankaccountLabel)
        Me.Controls.Add(Me.BankaccountTextBox)
        Me.Controls.Add(BusinessregidLabel)
        Me.Controls.Add(Me.BusinessregidTextBox)
        Me.Controls.Add(TaxregidLabel)
        Me.Controls.Add(Me.TaxregidTextBox)
        Me.Controls.Add(TaxidLabel)
        Me.Controls.Add(Me.TaxidTextBox)
        Me.Controls.Add(StateLabel)
        Me.Controls.Add(RemarkLabel)
        Me.Controls.Add(Me.RemarkTextBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmProviderModify"
        Me.ShowIcon = False
        Me.Text = "货主基础数据编辑"
        CType(Me.DSSomsBaseB_ArcProvidersDataTableBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProviderIDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ProviderNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ProvidershortnameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TelnoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PostcodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ContactpersonTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EmailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OtherContactModeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BanknameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BankaccountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BusinessregidTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TaxregidTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TaxidTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RemarkTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents cmbState As System.Windows.Forms.ComboBox
    Friend WithEvents DSSomsBaseB_ArcProvidersDataTableBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents xBegin As System.Windows.Forms.DateTimePicker
    Friend WithEvents xEnd As System.Windows.Forms.DateTimePicker
End Class

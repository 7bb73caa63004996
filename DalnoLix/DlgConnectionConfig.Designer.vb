<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgConnectionConfig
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
        Me.components = New System.ComponentModel.Container
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.OK_Button = New System.Windows.Forms.Button
        Me.btnTest = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnOpenFile = New System.Windows.Forms.Button
        Me.txtDBFile = New System.Windows.Forms.TextBox
        Me.rdoWindow = New System.Windows.Forms.RadioButton
        Me.rdoSqlServer = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtUser = New System.Windows.Forms.TextBox
        Me.txtPwd = New System.Windows.Forms.TextBox
        Me.txtDataSource = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkUserInstance = New System.Windows.Forms.CheckBox
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnAttachDB = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDatabase = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(407, 319)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 27)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "取消"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.BackColor = System.Drawing.SystemColors.Control
        Me.OK_Button.Location = New System.Drawing.Point(322, 319)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 27)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "确定"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'btnTest
        '
        Me.btnTest.BackColor = System.Drawing.SystemColors.Control
        Me.btnTest.Location = New System.Drawing.Point(221, 319)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(95, 27)
        Me.btnTest.TabIndex = 2
        Me.btnTest.Text = "测试连接"
        Me.btnTest.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "数据库文件"
        '
        'btnOpenFile
        '
        Me.btnOpenFile.Location = New System.Drawing.Point(379, 64)
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.btnOpenFile.Size = New System.Drawing.Size(68, 23)
        Me.btnOpenFile.TabIndex = 3
        Me.btnOpenFile.Text = "浏览"
        Me.btnOpenFile.UseVisualStyleBackColor = True
        '
        'txtDBFile
        '
        Me.txtDBFile.Location = New System.Drawing.Point(102, 65)
        Me.txtDBFile.Name = "txtDBFile"
        Me.txtDBFile.Size = New System.Drawing.Size(275, 21)
        Me.txtDBFile.TabIndex = 5
        Me.txtDBFile.Text = "|DataDirectory|Database\ElbeniaMAXIII.mdf"
        '
        'rdoWindow
        '
        Me.rdoWindow.AutoSize = True
        Me.rdoWindow.Checked = True
        Me.rdoWindow.Location = New System.Drawing.Point(305, 96)
        Me.rdoWindow.Name = "rdoWindow"
        Me.rdoWindow.Size = New System.Drawing.Size(137, 16)
        Me.rdoWindow.TabIndex = 6
        Me.rdoWindow.TabStop = True
        Me.rdoWindow.Text = "使用Windows身份验证"
        Me.rdoWindow.UseVisualStyleBackColor = True
        '
        'rdoSqlServer
        '
        Me.rdoSqlServer.AutoSize = True
        Me.rdoSqlServer.Location = New System.Drawing.Point(121, 96)
        Me.rdoSqlServer.Name = "rdoSqlServer"
        Me.rdoSqlServer.Size = New System.Drawing.Size(149, 16)
        Me.rdoSqlServer.TabIndex = 7
        Me.rdoSqlServer.Text = "使用SqlServer身份验证"
        Me.rdoSqlServer.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "用户名"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(289, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "密码"
        '
        'txtUser
        '
        Me.txtUser.Enabled = False
        Me.txtUser.Location = New System.Drawing.Point(121, 124)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(132, 21)
        Me.txtUser.TabIndex = 10
        '
        'txtPwd
        '
        Me.txtPwd.Enabled = False
        Me.txtPwd.Location = New System.Drawing.Point(346, 124)
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.Size = New System.Drawing.Size(132, 21)
        Me.txtPwd.TabIndex = 11
        Me.txtPwd.UseSystemPasswordChar = True
        '
        'txtDataSource
        '
        Me.txtDataSource.Location = New System.Drawing.Point(121, 66)
        Me.txtDataSource.Name = "txtDataSource"
        Me.txtDataSource.Size = New System.Drawing.Size(197, 21)
        Me.txtDataSource.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "服务器名称"
        '
        'chkUserInstance
        '
        Me.chkUserInstance.AutoSize = True
        Me.chkUserInstance.Location = New System.Drawing.Point(102, 95)
        Me.chkUserInstance.Name = "chkUserInstance"
        Me.chkUserInstance.Size = New System.Drawing.Size(276, 16)
        Me.chkUserInstance.TabIndex = 15
        Me.chkUserInstance.Text = "以用户实例运行(仅供用户权限较低时参考使用)"
        Me.ToolTip1.SetToolTip(Me.chkUserInstance, "如果您选择连接到数据库文件,而您不是Windows管理员," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "则选上用户实例,可" & _
                "以增加连接成功率" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "另外,要确保您选择的是单机版程序")
        Me.chkUserInstance.UseVisualStyleBackColor = True
        Me.chkUserInstance.Visible = False
        '
        'dlgOpenFile
        '
        Me.dlgOpenFile.DefaultExt = "*.mdf"
        Me.dlgOpenFile.FileName = "DalnoLix.Net.mdf"
        Me.dlgOpenFile.Filter = "数据库文件(*.mdf)|*.mdf|所有文件(*.*)|*.*"
        '
        'btnAttachDB
        '
        Me.btnAttachDB.Enabled = False
        Me.btnAttachDB.Location = New System.Drawing.Point(303, 68)
        Me.btnAttachDB.Name = "btnAttachDB"
        Me.btnAttachDB.Size = New System.Drawing.Size(75, 27)
        Me.btnAttachDB.TabIndex = 19
        Me.btnAttachDB.Text = "附加数据库"
        Me.ToolTip1.SetToolTip(Me.btnAttachDB, "在附加数据库之前,请先输入数据库名称并测试连接通过")
        Me.btnAttachDB.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(15, 160)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(467, 153)
        Me.TabControl1.TabIndex = 23
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txtDBFile)
        Me.TabPage1.Controls.Add(Me.chkUserInstance)
        Me.TabPage1.Controls.Add(Me.btnOpenFile)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(459, 127)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "连接到数据库文件"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(15, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(432, 52)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "本模式支持直接连接本机数据库文件，连接数据库文件时，可以使用|DataDirectory|指代程序安装目录，不能连接其他计算机"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.txtDatabase)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.btnAttachDB)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(459, 127)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "连接到数据库名称"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Green
        Me.Label7.Location = New System.Drawing.Point(13, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(432, 42)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "本模式支持连接数据库中命名的数据库名称，可以连接本机和其他计算机中安装的数据库"
        '
        'txtDatabase
        '
        Me.txtDatabase.Location = New System.Drawing.Point(133, 71)
        Me.txtDatabase.Name = "txtDatabase"
        Me.txtDatabase.Size = New System.Drawing.Size(164, 21)
        Me.txtDatabase.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(34, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 12)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "数据库逻辑名称"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.rAD3
        Me.PictureBox1.Location = New System.Drawing.Point(-4, -6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(497, 61)
        Me.PictureBox1.TabIndex = 21
        Me.PictureBox1.TabStop = False
        '
        'DlgConnectionConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(494, 354)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtPwd)
        Me.Controls.Add(Me.rdoSqlServer)
        Me.Controls.Add(Me.rdoWindow)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.txtDataSource)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgConnectionConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "数据库连接设置"
        Me.TransparencyKey = System.Drawing.Color.Maroon
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents txtDataSource As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnOpenFile As System.Windows.Forms.Button
    Friend WithEvents txtDBFile As System.Windows.Forms.TextBox
    Friend WithEvents rdoWindow As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSqlServer As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents chkUserInstance As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtDatabase As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnAttachDB As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label

End Class

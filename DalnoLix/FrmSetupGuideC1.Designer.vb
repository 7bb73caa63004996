<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSetupGuideC1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSetupGuideC1))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.xHaveInstall = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.fileSetup = New System.Windows.Forms.OpenFileDialog()
        Me.xModifyConnection = New System.Windows.Forms.Button()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.xWhy = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.xIsDBServer = New System.Windows.Forms.RadioButton()
        Me.xNotDBServer = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(-3, 312)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(500, 10)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        '
        'btnBack
        '
        Me.btnBack.Location = New System.Drawing.Point(244, 333)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(75, 23)
        Me.btnBack.TabIndex = 18
        Me.btnBack.Text = "上一步"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(407, 333)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 17
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Enabled = False
        Me.btnNext.Location = New System.Drawing.Point(325, 333)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNext.TabIndex = 16
        Me.btnNext.Text = "下一步"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'xHaveInstall
        '
        Me.xHaveInstall.AutoSize = True
        Me.xHaveInstall.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.xHaveInstall.Location = New System.Drawing.Point(70, 57)
        Me.xHaveInstall.Name = "xHaveInstall"
        Me.xHaveInstall.Size = New System.Drawing.Size(278, 18)
        Me.xHaveInstall.TabIndex = 24
        Me.xHaveInstall.Text = "我已安装SqlServer2008 R2数据库服务器"
        Me.xHaveInstall.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.rAD2
        Me.PictureBox1.Location = New System.Drawing.Point(-3, -8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(497, 64)
        Me.PictureBox1.TabIndex = 20
        Me.PictureBox1.TabStop = False
        '
        'fileSetup
        '
        Me.fileSetup.DefaultExt = "exe"
        Me.fileSetup.FileName = "setup.exe"
        Me.fileSetup.Filter = "数据库安装文件|*.exe"
        '
        'xModifyConnection
        '
        Me.xModifyConnection.Location = New System.Drawing.Point(70, 67)
        Me.xModifyConnection.Name = "xModifyConnection"
        Me.xModifyConnection.Size = New System.Drawing.Size(126, 28)
        Me.xModifyConnection.TabIndex = 27
        Me.xModifyConnection.Text = "更改数据库连接"
        Me.xModifyConnection.UseVisualStyleBackColor = True
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DelayTooltipHideDuration = 5000
        Me.SuperTooltip1.ShowTooltipImmediately = True
        '
        'xWhy
        '
        Me.xWhy.Image = My.Resources.Resources.rQuestion_16
        Me.xWhy.Location = New System.Drawing.Point(391, 20)
        Me.xWhy.Name = "xWhy"
        Me.xWhy.Size = New System.Drawing.Size(45, 29)
        Me.SuperTooltip1.SetSuperTooltip(Me.xWhy, New DevComponents.DotNetBar.SuperTooltipInfo("注意，从其他机器访问数据库服务器", "", resources.GetString("xWhy.SuperTooltip"), Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon, True, False, New System.Drawing.Size(0, 0)))
        Me.xWhy.TabIndex = 33
        Me.xWhy.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.xIsDBServer)
        Me.GroupBox2.Controls.Add(Me.xNotDBServer)
        Me.GroupBox2.Controls.Add(Me.xWhy)
        Me.GroupBox2.Controls.Add(Me.xHaveInstall)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 67)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(465, 122)
        Me.GroupBox2.TabIndex = 32
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "数据库配置信息"
        '
        'xIsDBServer
        '
        Me.xIsDBServer.AutoSize = True
        Me.xIsDBServer.Checked = True
        Me.xIsDBServer.Location = New System.Drawing.Point(35, 26)
        Me.xIsDBServer.Name = "xIsDBServer"
        Me.xIsDBServer.Size = New System.Drawing.Size(143, 16)
        Me.xIsDBServer.TabIndex = 35
        Me.xIsDBServer.TabStop = True
        Me.xIsDBServer.Text = "本机安装数据库服务器"
        Me.xIsDBServer.UseVisualStyleBackColor = True
        '
        'xNotDBServer
        '
        Me.xNotDBServer.AutoSize = True
        Me.xNotDBServer.Location = New System.Drawing.Point(35, 88)
        Me.xNotDBServer.Name = "xNotDBServer"
        Me.xNotDBServer.Size = New System.Drawing.Size(323, 16)
        Me.xNotDBServer.TabIndex = 34
        Me.xNotDBServer.Text = "本机不安装数据库服务器，连接其他电脑的数据库服务器"
        Me.xNotDBServer.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.xModifyConnection)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 206)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(465, 104)
        Me.GroupBox3.TabIndex = 34
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "数据库连接信息"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Brown
        Me.Label2.Location = New System.Drawing.Point(19, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(440, 35)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "如数据库服务器未安装在本机，或虽然安装在本机，但安装时未使用默认配置信息，请修改数据库连接信息"
        '
        'FrmSetupGuideC1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(492, 368)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnNext)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSetupGuideC1"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "数据库部署"
        Me.TransparencyKey = System.Drawing.Color.Maroon
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents xHaveInstall As System.Windows.Forms.CheckBox
    Friend WithEvents fileSetup As System.Windows.Forms.OpenFileDialog
    Friend WithEvents xModifyConnection As System.Windows.Forms.Button
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents xWhy As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xNotDBServer As System.Windows.Forms.RadioButton
    Friend WithEvents xIsDBServer As System.Windows.Forms.RadioButton
End Class

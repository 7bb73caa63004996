<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSN
    Inherits DalnoLix.MaxFormBase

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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtRegCode = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xFromInput = New System.Windows.Forms.RadioButton()
        Me.xReadFile = New System.Windows.Forms.Button()
        Me.xFromDog = New System.Windows.Forms.RadioButton()
        Me.xFromFile = New System.Windows.Forms.RadioButton()
        Me.labHelp = New System.Windows.Forms.Label()
        Me.xOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(400, 126)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 25
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Enabled = False
        Me.btnOK.Location = New System.Drawing.Point(319, 126)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 24
        Me.btnOK.Text = "确定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtRegCode
        '
        Me.txtRegCode.Location = New System.Drawing.Point(31, 93)
        Me.txtRegCode.MaxLength = 100
        Me.txtRegCode.Name = "txtRegCode"
        Me.txtRegCode.Size = New System.Drawing.Size(430, 21)
        Me.txtRegCode.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.xFromInput)
        Me.Panel1.Controls.Add(Me.xReadFile)
        Me.Panel1.Controls.Add(Me.xFromDog)
        Me.Panel1.Controls.Add(Me.xFromFile)
        Me.Panel1.Controls.Add(Me.txtRegCode)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(475, 120)
        Me.Panel1.TabIndex = 23
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(221, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 12)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "固定文件名为sn.dat"
        '
        'xFromInput
        '
        Me.xFromInput.AutoSize = True
        Me.xFromInput.Checked = True
        Me.xFromInput.Location = New System.Drawing.Point(17, 67)
        Me.xFromInput.Name = "xFromInput"
        Me.xFromInput.Size = New System.Drawing.Size(83, 16)
        Me.xFromInput.TabIndex = 7
        Me.xFromInput.TabStop = True
        Me.xFromInput.Text = "输入序列号"
        Me.xFromInput.UseVisualStyleBackColor = True
        '
        'xReadFile
        '
        Me.xReadFile.Location = New System.Drawing.Point(374, 64)
        Me.xReadFile.Name = "xReadFile"
        Me.xReadFile.Size = New System.Drawing.Size(96, 23)
        Me.xReadFile.TabIndex = 6
        Me.xReadFile.Text = "从文件中读取序列号"
        Me.xReadFile.UseVisualStyleBackColor = True
        '
        'xFromDog
        '
        Me.xFromDog.AutoSize = True
        Me.xFromDog.Location = New System.Drawing.Point(17, 11)
        Me.xFromDog.Name = "xFromDog"
        Me.xFromDog.Size = New System.Drawing.Size(119, 16)
        Me.xFromDog.TabIndex = 5
        Me.xFromDog.TabStop = True
        Me.xFromDog.Text = "我已插入授权的狗"
        Me.xFromDog.UseVisualStyleBackColor = True
        '
        'xFromFile
        '
        Me.xFromFile.AutoSize = True
        Me.xFromFile.Location = New System.Drawing.Point(17, 39)
        Me.xFromFile.Name = "xFromFile"
        Me.xFromFile.Size = New System.Drawing.Size(179, 16)
        Me.xFromFile.TabIndex = 4
        Me.xFromFile.TabStop = True
        Me.xFromFile.Text = "我已拷贝授权文件到安装目录"
        Me.xFromFile.UseVisualStyleBackColor = True
        '
        'labHelp
        '
        Me.labHelp.BackColor = System.Drawing.SystemColors.Control
        Me.labHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.labHelp.Location = New System.Drawing.Point(0, 157)
        Me.labHelp.Name = "labHelp"
        Me.labHelp.Size = New System.Drawing.Size(483, 20)
        Me.labHelp.TabIndex = 3
        Me.labHelp.Text = "请输入正确的软件注册码.只有三次输入机会."
        '
        'xOpenFile
        '
        Me.xOpenFile.FileName = "sn.txt"
        Me.xOpenFile.Filter = "文本文件|*.txt|所有文件|*.*"
        '
        'FrmSN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(483, 177)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.labHelp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSN"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "请输入正确的软件注册码.只有三次输入机会."
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtRegCode As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents labHelp As System.Windows.Forms.Label
    Friend WithEvents xReadFile As System.Windows.Forms.Button
    Friend WithEvents xFromDog As System.Windows.Forms.RadioButton
    Friend WithEvents xFromFile As System.Windows.Forms.RadioButton
    Friend WithEvents xOpenFile As OpenFileDialog
    Friend WithEvents xFromInput As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmDBBack
    Inherits DevComponents.DotNetBar.Office2007Form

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
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.progBack = New System.Windows.Forms.ProgressBar()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.xSuccess = New System.Windows.Forms.Label()
        Me.xTimerConfig = New System.Windows.Forms.Button()
        Me.xWorker = New System.ComponentModel.BackgroundWorker()
        Me.xTimer1 = New System.Windows.Forms.Timer(Me.components)
        Me.xFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.xClear = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "选择备份目标路径"
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(12, 50)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        Me.txtFile.Size = New System.Drawing.Size(506, 21)
        Me.txtFile.TabIndex = 1
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(153, 17)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(101, 23)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Tag = "DalnoLix.Main.System.DBBackup.PathConfig"
        Me.btnBrowse.Text = "设置备份路径"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Location = New System.Drawing.Point(368, 117)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(75, 23)
        Me.btnBack.TabIndex = 3
        Me.btnBack.Tag = "DalnoLix.Main.System.DBBackup.Backup"
        Me.btnBack.Text = "备份"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'progBack
        '
        Me.progBack.Location = New System.Drawing.Point(14, 117)
        Me.progBack.Name = "progBack"
        Me.progBack.Size = New System.Drawing.Size(348, 23)
        Me.progBack.TabIndex = 4
        Me.progBack.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(449, 117)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "退出"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'xSuccess
        '
        Me.xSuccess.AutoSize = True
        Me.xSuccess.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold)
        Me.xSuccess.ForeColor = System.Drawing.Color.ForestGreen
        Me.xSuccess.Location = New System.Drawing.Point(12, 74)
        Me.xSuccess.Name = "xSuccess"
        Me.xSuccess.Size = New System.Drawing.Size(506, 14)
        Me.xSuccess.TabIndex = 6
        Me.xSuccess.Text = "系统默认的数据库备份路径是安装目录下的Database\DatabaseBackup目录"
        Me.xSuccess.Visible = False
        '
        'xTimerConfig
        '
        Me.xTimerConfig.Location = New System.Drawing.Point(258, 17)
        Me.xTimerConfig.Name = "xTimerConfig"
        Me.xTimerConfig.Size = New System.Drawing.Size(90, 23)
        Me.xTimerConfig.TabIndex = 7
        Me.xTimerConfig.Tag = "DalnoLix.Main.System.DBBackup.TimerConfig"
        Me.xTimerConfig.Text = "设置定时备份"
        Me.xTimerConfig.UseVisualStyleBackColor = True
        '
        'xWorker
        '
        '
        'xTimer1
        '
        Me.xTimer1.Interval = 1000
        '
        'xClear
        '
        Me.xClear.Location = New System.Drawing.Point(352, 17)
        Me.xClear.Name = "xClear"
        Me.xClear.Size = New System.Drawing.Size(90, 23)
        Me.xClear.TabIndex = 9
        Me.xClear.Tag = "DalnoLix.Main.System.DBBackup.TimerConfig"
        Me.xClear.Text = "清除定时备份"
        Me.xClear.UseVisualStyleBackColor = True
        '
        'FrmDBBack
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(528, 152)
        Me.Controls.Add(Me.xClear)
        Me.Controls.Add(Me.xTimerConfig)
        Me.Controls.Add(Me.xSuccess)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.progBack)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDBBack"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "数据库备份窗体"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents progBack As System.Windows.Forms.ProgressBar
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents xSuccess As System.Windows.Forms.Label
    Friend WithEvents xTimerConfig As System.Windows.Forms.Button
    Friend WithEvents xWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents xTimer1 As System.Windows.Forms.Timer
    Friend WithEvents xFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents xClear As System.Windows.Forms.Button
End Class

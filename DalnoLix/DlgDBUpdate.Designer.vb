<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgDBUpdate
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
		Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
		Me.xBackup = New System.Windows.Forms.Button
		Me.Cancel_Button = New System.Windows.Forms.Button
		Me.OK_Button = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.PictureBox1 = New System.Windows.Forms.PictureBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.xProgressBar1 = New System.Windows.Forms.ProgressBar
		Me.xTimer1 = New System.Windows.Forms.Timer(Me.components)
		Me.xBackgroundWorker1 = New System.ComponentModel.BackgroundWorker
		Me.TableLayoutPanel1.SuspendLayout()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'TableLayoutPanel1
		'
		Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TableLayoutPanel1.ColumnCount = 3
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
		Me.TableLayoutPanel1.Controls.Add(Me.xBackup, 0, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 2, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 1, 0)
		Me.TableLayoutPanel1.Location = New System.Drawing.Point(363, 134)
		Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
		Me.TableLayoutPanel1.RowCount = 1
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel1.Size = New System.Drawing.Size(236, 37)
		Me.TableLayoutPanel1.TabIndex = 0
		'
		'xBackup
		'
		Me.xBackup.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.xBackup.Location = New System.Drawing.Point(3, 6)
		Me.xBackup.Name = "xBackup"
		Me.xBackup.Size = New System.Drawing.Size(88, 25)
		Me.xBackup.TabIndex = 2
		Me.xBackup.Text = "备份数据库"
		'
		'Cancel_Button
		'
		Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Cancel_Button.Location = New System.Drawing.Point(167, 6)
		Me.Cancel_Button.Name = "Cancel_Button"
		Me.Cancel_Button.Size = New System.Drawing.Size(66, 25)
		Me.Cancel_Button.TabIndex = 1
		Me.Cancel_Button.Text = "取消"
		'
		'OK_Button
		'
		Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.OK_Button.Location = New System.Drawing.Point(97, 6)
		Me.OK_Button.Name = "OK_Button"
		Me.OK_Button.Size = New System.Drawing.Size(64, 25)
		Me.OK_Button.TabIndex = 0
		Me.OK_Button.Text = "确定"
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label1.Location = New System.Drawing.Point(142, 9)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(454, 28)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "数据库版本已更新，需要升级才能继续使用!"
		'
		'PictureBox1
		'
		Me.PictureBox1.Image = My.Resources.Resources.ClockworkOrange_001
		Me.PictureBox1.Location = New System.Drawing.Point(1, 1)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(131, 131)
		Me.PictureBox1.TabIndex = 2
		Me.PictureBox1.TabStop = False
		'
		'Label2
		'
		Me.Label2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label2.Location = New System.Drawing.Point(141, 46)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(458, 43)
		Me.Label2.TabIndex = 3
		Me.Label2.Text = "建议：升级数据库风险较大，请备份好原程序和原数据库，再进行升级"
		'
		'xProgressBar1
		'
		Me.xProgressBar1.Location = New System.Drawing.Point(146, 99)
		Me.xProgressBar1.MarqueeAnimationSpeed = 50
		Me.xProgressBar1.Maximum = 100000
		Me.xProgressBar1.Name = "xProgressBar1"
		Me.xProgressBar1.Size = New System.Drawing.Size(456, 23)
		Me.xProgressBar1.Step = 1
		Me.xProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
		Me.xProgressBar1.TabIndex = 4
		Me.xProgressBar1.Visible = False
		'
		'xTimer1
		'
		Me.xTimer1.Interval = 1000
		'
		'xBackgroundWorker1
		'
		Me.xBackgroundWorker1.WorkerReportsProgress = True
		'
		'DlgDBUpdate
		'
		Me.AcceptButton = Me.OK_Button
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.Cancel_Button
		Me.ClientSize = New System.Drawing.Size(609, 175)
		Me.Controls.Add(Me.xProgressBar1)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.PictureBox1)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.TableLayoutPanel1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "DlgDBUpdate"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "数据库升级"
		Me.TableLayoutPanel1.ResumeLayout(False)
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents xBackup As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents xTimer1 As System.Windows.Forms.Timer
    Friend WithEvents xBackgroundWorker1 As System.ComponentModel.BackgroundWorker
End Class

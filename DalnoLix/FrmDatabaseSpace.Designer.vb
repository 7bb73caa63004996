<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDatabaseSpace
    Inherits DevComponents.DotNetBar.Office2007Form


    'UserForm reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.xApply = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.xCurrentSize = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.xClear = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.xMaxSize = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.xTitle = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.xClearHistoryBeforeMonth = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.xClearProgressBar = New System.Windows.Forms.ProgressBar
        Me.xAutoClearHistory = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.xContract = New System.Windows.Forms.Button
        Me.xBackgroundWorker = New System.ComponentModel.BackgroundWorker
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.xMaxSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.xClearHistoryBeforeMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.xApply, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(236, 326)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(184, 38)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'xApply
        '
        Me.xApply.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xApply.Enabled = False
        Me.xApply.Location = New System.Drawing.Point(3, 3)
        Me.xApply.Name = "xApply"
        Me.xApply.Size = New System.Drawing.Size(86, 32)
        Me.xApply.TabIndex = 8
        Me.xApply.Tag = "DalnoLix.Main.System.ClearHistory.DatabaseMaxSize"
        Me.xApply.Text = "应用"
        Me.xApply.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cancel_Button.Location = New System.Drawing.Point(95, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(86, 32)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "关闭"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "数据库当前大小"
        '
        'xCurrentSize
        '
        Me.xCurrentSize.Location = New System.Drawing.Point(121, 58)
        Me.xCurrentSize.Name = "xCurrentSize"
        Me.xCurrentSize.ReadOnly = True
        Me.xCurrentSize.Size = New System.Drawing.Size(73, 21)
        Me.xCurrentSize.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(200, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "MB"
        '
        'xClear
        '
        Me.xClear.Enabled = False
        Me.xClear.Location = New System.Drawing.Point(126, 32)
        Me.xClear.Name = "xClear"
        Me.xClear.Size = New System.Drawing.Size(75, 31)
        Me.xClear.TabIndex = 7
        Me.xClear.Tag = "DalnoLix.Main.System.ClearHistory.Do"
        Me.xClear.Text = "手动删除"
        Me.xClear.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(225, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "数据库容量提醒"
        '
        'xMaxSize
        '
        Me.xMaxSize.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.xMaxSize.Location = New System.Drawing.Point(323, 59)
        Me.xMaxSize.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.xMaxSize.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.xMaxSize.Name = "xMaxSize"
        Me.xMaxSize.Size = New System.Drawing.Size(77, 21)
        Me.xMaxSize.TabIndex = 9
        Me.xMaxSize.Value = New Decimal(New Integer() {8000, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(406, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "MB"
        '
        'xTitle
        '
        Me.xTitle.AutoSize = True
        Me.xTitle.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTitle.ForeColor = System.Drawing.Color.DarkRed
        Me.xTitle.Location = New System.Drawing.Point(16, 18)
        Me.xTitle.Name = "xTitle"
        Me.xTitle.Size = New System.Drawing.Size(309, 19)
        Me.xTitle.TabIndex = 11
        Me.xTitle.Text = "您的数据库容量已超过设定警戒值"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.xClearHistoryBeforeMonth)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.xClearProgressBar)
        Me.GroupBox1.Controls.Add(Me.xAutoClearHistory)
        Me.GroupBox1.Controls.Add(Me.xClear)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 99)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(407, 106)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "您可以删除旧的数据"
        '
        'xClearHistoryBeforeMonth
        '
        Me.xClearHistoryBeforeMonth.Location = New System.Drawing.Point(136, 76)
        Me.xClearHistoryBeforeMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.xClearHistoryBeforeMonth.Name = "xClearHistoryBeforeMonth"
        Me.xClearHistoryBeforeMonth.Size = New System.Drawing.Size(65, 21)
        Me.xClearHistoryBeforeMonth.TabIndex = 11
        Me.xClearHistoryBeforeMonth.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "保留多少月的数据"
        '
        'xClearProgressBar
        '
        Me.xClearProgressBar.Location = New System.Drawing.Point(215, 33)
        Me.xClearProgressBar.Name = "xClearProgressBar"
        Me.xClearProgressBar.Size = New System.Drawing.Size(169, 30)
        Me.xClearProgressBar.TabIndex = 9
        Me.xClearProgressBar.Visible = False
        '
        'xAutoClearHistory
        '
        Me.xAutoClearHistory.AutoSize = True
        Me.xAutoClearHistory.Checked = True
        Me.xAutoClearHistory.CheckState = System.Windows.Forms.CheckState.Checked
        Me.xAutoClearHistory.Location = New System.Drawing.Point(24, 40)
        Me.xAutoClearHistory.Name = "xAutoClearHistory"
        Me.xAutoClearHistory.Size = New System.Drawing.Size(72, 16)
        Me.xAutoClearHistory.TabIndex = 8
        Me.xAutoClearHistory.Text = "自动删除"
        Me.xAutoClearHistory.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(401, 50)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "数据库会自动释放已删除数据的空间，如删除数据后，空间确实未被释放，请点击手动收缩，或使用数据库管理工具设置数据库为自动收缩"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.xContract)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 215)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(407, 105)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        '
        'xContract
        '
        Me.xContract.Location = New System.Drawing.Point(24, 68)
        Me.xContract.Name = "xContract"
        Me.xContract.Size = New System.Drawing.Size(75, 31)
        Me.xContract.TabIndex = 14
        Me.xContract.Tag = "DalnoLix.Main.System.ClearHistory.ShrinkDatabase"
        Me.xContract.Text = "手动收缩"
        Me.xContract.UseVisualStyleBackColor = True
        '
        'xBackgroundWorker
        '
        Me.xBackgroundWorker.WorkerReportsProgress = True
        '
        'FrmDatabaseSpace
        '
        Me.AcceptButton = Me.xApply
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(427, 369)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.xTitle)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.xMaxSize)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.xCurrentSize)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDatabaseSpace"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "数据库清理"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.xMaxSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.xClearHistoryBeforeMonth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xCurrentSize As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xClear As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xMaxSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents xTitle As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents xApply As System.Windows.Forms.Button
    Friend WithEvents xClearProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents xAutoClearHistory As System.Windows.Forms.CheckBox
    Friend WithEvents xClearHistoryBeforeMonth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents xContract As System.Windows.Forms.Button
    Friend WithEvents xBackgroundWorker As System.ComponentModel.BackgroundWorker

End Class

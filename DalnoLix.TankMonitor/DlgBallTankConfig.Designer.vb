<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgBallTankConfig
    Inherits DevComponents.DotNetBar.OfficeForm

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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.xComputerWithTableTrue = New System.Windows.Forms.RadioButton()
        Me.xComputerWithTableFalse = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.xBallTankRadii = New System.Windows.Forms.NumericUpDown()
        Me.xZeroLocation = New System.Windows.Forms.NumericUpDown()
        Me.xEmptyVolume = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.xBallTankRadii, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xZeroLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xEmptyVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(123, 153)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(156, 36)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(72, 28)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "确定"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(81, 4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(72, 28)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "取消"
        '
        'xComputerWithTableTrue
        '
        Me.xComputerWithTableTrue.AutoSize = True
        Me.xComputerWithTableTrue.Location = New System.Drawing.Point(169, 12)
        Me.xComputerWithTableTrue.Name = "xComputerWithTableTrue"
        Me.xComputerWithTableTrue.Size = New System.Drawing.Size(71, 16)
        Me.xComputerWithTableTrue.TabIndex = 1
        Me.xComputerWithTableTrue.Text = "查表计算"
        Me.xComputerWithTableTrue.UseVisualStyleBackColor = True
        '
        'xComputerWithTableFalse
        '
        Me.xComputerWithTableFalse.AutoSize = True
        Me.xComputerWithTableFalse.Checked = True
        Me.xComputerWithTableFalse.Location = New System.Drawing.Point(28, 12)
        Me.xComputerWithTableFalse.Name = "xComputerWithTableFalse"
        Me.xComputerWithTableFalse.Size = New System.Drawing.Size(83, 16)
        Me.xComputerWithTableFalse.TabIndex = 2
        Me.xComputerWithTableFalse.TabStop = True
        Me.xComputerWithTableFalse.Text = "按公式计算"
        Me.xComputerWithTableFalse.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "球罐半径(m):"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "零点位置(m):"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(32, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "空体积(m3):"
        '
        'xBallTankRadii
        '
        Me.xBallTankRadii.DecimalPlaces = 4
        Me.xBallTankRadii.Location = New System.Drawing.Point(132, 44)
        Me.xBallTankRadii.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.xBallTankRadii.Name = "xBallTankRadii"
        Me.xBallTankRadii.Size = New System.Drawing.Size(120, 21)
        Me.xBallTankRadii.TabIndex = 6
        '
        'xZeroLocation
        '
        Me.xZeroLocation.DecimalPlaces = 4
        Me.xZeroLocation.Location = New System.Drawing.Point(132, 80)
        Me.xZeroLocation.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.xZeroLocation.Name = "xZeroLocation"
        Me.xZeroLocation.Size = New System.Drawing.Size(120, 21)
        Me.xZeroLocation.TabIndex = 7
        '
        'xEmptyVolume
        '
        Me.xEmptyVolume.DecimalPlaces = 4
        Me.xEmptyVolume.Location = New System.Drawing.Point(132, 116)
        Me.xEmptyVolume.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.xEmptyVolume.Name = "xEmptyVolume"
        Me.xEmptyVolume.Size = New System.Drawing.Size(120, 21)
        Me.xEmptyVolume.TabIndex = 8
        '
        'DlgBallTankConfig
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(291, 191)
        Me.Controls.Add(Me.xEmptyVolume)
        Me.Controls.Add(Me.xZeroLocation)
        Me.Controls.Add(Me.xBallTankRadii)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.xComputerWithTableFalse)
        Me.Controls.Add(Me.xComputerWithTableTrue)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgBallTankConfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "球罐配置"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.xBallTankRadii, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xZeroLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xEmptyVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents xComputerWithTableTrue As System.Windows.Forms.RadioButton
    Friend WithEvents xComputerWithTableFalse As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents xBallTankRadii As System.Windows.Forms.NumericUpDown
    Friend WithEvents xZeroLocation As System.Windows.Forms.NumericUpDown
    Friend WithEvents xEmptyVolume As System.Windows.Forms.NumericUpDown

End Class

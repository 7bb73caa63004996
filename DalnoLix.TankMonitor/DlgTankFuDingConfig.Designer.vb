<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgTankFuDingConfig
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xFuDingWeight = New System.Windows.Forms.NumericUpDown()
        Me.xFuDingZhiChengHeight = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.xFuDingFloatHeight = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.xNotMeasure1H = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.xNotMeasure1L = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.xByMass = New System.Windows.Forms.CheckBox()
        Me.xCopy = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.xFuDingWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xFuDingZhiChengHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xFuDingFloatHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xNotMeasure1H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xNotMeasure1L, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(119, 245)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(169, 43)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(5, 5)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(73, 32)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "确定"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(91, 5)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(71, 32)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "取消"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "浮盘重量(kg):"
        '
        'xFuDingWeight
        '
        Me.xFuDingWeight.Location = New System.Drawing.Point(123, 11)
        Me.xFuDingWeight.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.xFuDingWeight.Name = "xFuDingWeight"
        Me.xFuDingWeight.Size = New System.Drawing.Size(120, 21)
        Me.xFuDingWeight.TabIndex = 2
        '
        'xFuDingZhiChengHeight
        '
        Me.xFuDingZhiChengHeight.DecimalPlaces = 3
        Me.xFuDingZhiChengHeight.Location = New System.Drawing.Point(123, 75)
        Me.xFuDingZhiChengHeight.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.xFuDingZhiChengHeight.Name = "xFuDingZhiChengHeight"
        Me.xFuDingZhiChengHeight.Size = New System.Drawing.Size(120, 21)
        Me.xFuDingZhiChengHeight.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "支撑高度(m):"
        '
        'xFuDingFloatHeight
        '
        Me.xFuDingFloatHeight.DecimalPlaces = 3
        Me.xFuDingFloatHeight.Location = New System.Drawing.Point(123, 41)
        Me.xFuDingFloatHeight.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.xFuDingFloatHeight.Name = "xFuDingFloatHeight"
        Me.xFuDingFloatHeight.Size = New System.Drawing.Size(120, 21)
        Me.xFuDingFloatHeight.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "起浮高度(m):"
        '
        'xNotMeasure1H
        '
        Me.xNotMeasure1H.DecimalPlaces = 3
        Me.xNotMeasure1H.Location = New System.Drawing.Point(123, 153)
        Me.xNotMeasure1H.Name = "xNotMeasure1H"
        Me.xNotMeasure1H.Size = New System.Drawing.Size(120, 21)
        Me.xNotMeasure1H.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 155)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "不计量段高(m):"
        '
        'xNotMeasure1L
        '
        Me.xNotMeasure1L.DecimalPlaces = 3
        Me.xNotMeasure1L.Location = New System.Drawing.Point(123, 184)
        Me.xNotMeasure1L.Name = "xNotMeasure1L"
        Me.xNotMeasure1L.Size = New System.Drawing.Size(120, 21)
        Me.xNotMeasure1L.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 186)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 12)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "不计量段低(m):"
        '
        'xByMass
        '
        Me.xByMass.AutoSize = True
        Me.xByMass.Location = New System.Drawing.Point(123, 221)
        Me.xByMass.Name = "xByMass"
        Me.xByMass.Size = New System.Drawing.Size(108, 16)
        Me.xByMass.TabIndex = 15
        Me.xByMass.Text = "浮盘按质量核算"
        Me.xByMass.UseVisualStyleBackColor = True
        '
        'xCopy
        '
        Me.xCopy.Location = New System.Drawing.Point(24, 110)
        Me.xCopy.Name = "xCopy"
        Me.xCopy.Size = New System.Drawing.Size(259, 32)
        Me.xCopy.TabIndex = 16
        Me.xCopy.Text = "▼复制起浮高度支撑高度为不计量段▼"
        '
        'DlgTankFuDingConfig
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(291, 292)
        Me.Controls.Add(Me.xCopy)
        Me.Controls.Add(Me.xByMass)
        Me.Controls.Add(Me.xNotMeasure1L)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.xNotMeasure1H)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.xFuDingFloatHeight)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.xFuDingZhiChengHeight)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.xFuDingWeight)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgTankFuDingConfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "浮顶罐配置"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.xFuDingWeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xFuDingZhiChengHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xFuDingFloatHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xNotMeasure1H, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xNotMeasure1L, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xFuDingWeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents xFuDingZhiChengHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xFuDingFloatHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents xNotMeasure1H As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents xNotMeasure1L As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xByMass As System.Windows.Forms.CheckBox
    Friend WithEvents xCopy As System.Windows.Forms.Button

End Class

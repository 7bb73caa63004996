<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMCreateGaugeFromTank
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
        Me.xCOMM = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.xGaugeClass = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.xTextBoxRemark = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.xComboBoxState = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.xOK_Button = New System.Windows.Forms.Button()
        Me.xNumericUpDownAddress = New System.Windows.Forms.NumericUpDown()
        Me.xCancel_Button = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.xItems = New DevComponents.DotNetBar.ItemPanel()
        Me.xMainGauge = New DevComponents.DotNetBar.ButtonItem()
        Me.xSecondGauge = New DevComponents.DotNetBar.ButtonItem()
        Me.xLTGGauge = New DevComponents.DotNetBar.ButtonItem()
        Me.xAlarmGauge = New DevComponents.DotNetBar.ButtonItem()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.xTankName = New DevComponents.DotNetBar.LabelX()
        CType(Me.xNumericUpDownAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'xCOMM
        '
        Me.xCOMM.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.xCOMM.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.xCOMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xCOMM.FormattingEnabled = True
        Me.xCOMM.Location = New System.Drawing.Point(456, 63)
        Me.xCOMM.Name = "xCOMM"
        Me.xCOMM.Size = New System.Drawing.Size(121, 20)
        Me.xCOMM.TabIndex = 31
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(380, 67)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "关联通讯："
        '
        'xGaugeClass
        '
        Me.xGaugeClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xGaugeClass.FormattingEnabled = True
        Me.xGaugeClass.Location = New System.Drawing.Point(251, 98)
        Me.xGaugeClass.Name = "xGaugeClass"
        Me.xGaugeClass.Size = New System.Drawing.Size(121, 20)
        Me.xGaugeClass.TabIndex = 29
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(175, 101)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "仪表类型："
        '
        'xTextBoxRemark
        '
        Me.xTextBoxRemark.Location = New System.Drawing.Point(250, 138)
        Me.xTextBoxRemark.MaxLength = 200
        Me.xTextBoxRemark.Name = "xTextBoxRemark"
        Me.xTextBoxRemark.Size = New System.Drawing.Size(326, 21)
        Me.xTextBoxRemark.TabIndex = 27
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(198, 141)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "备注："
        '
        'xComboBoxState
        '
        Me.xComboBoxState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xComboBoxState.FormattingEnabled = True
        Me.xComboBoxState.Location = New System.Drawing.Point(455, 98)
        Me.xComboBoxState.Name = "xComboBoxState"
        Me.xComboBoxState.Size = New System.Drawing.Size(121, 20)
        Me.xComboBoxState.TabIndex = 25
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(403, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "状态："
        '
        'xOK_Button
        '
        Me.xOK_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xOK_Button.Location = New System.Drawing.Point(3, 3)
        Me.xOK_Button.Name = "xOK_Button"
        Me.xOK_Button.Size = New System.Drawing.Size(85, 32)
        Me.xOK_Button.TabIndex = 0
        Me.xOK_Button.Text = "确定"
        '
        'xNumericUpDownAddress
        '
        Me.xNumericUpDownAddress.Location = New System.Drawing.Point(251, 62)
        Me.xNumericUpDownAddress.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.xNumericUpDownAddress.Name = "xNumericUpDownAddress"
        Me.xNumericUpDownAddress.Size = New System.Drawing.Size(120, 21)
        Me.xNumericUpDownAddress.TabIndex = 22
        '
        'xCancel_Button
        '
        Me.xCancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.xCancel_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xCancel_Button.Location = New System.Drawing.Point(94, 3)
        Me.xCancel_Button.Name = "xCancel_Button"
        Me.xCancel_Button.Size = New System.Drawing.Size(86, 32)
        Me.xCancel_Button.TabIndex = 1
        Me.xCancel_Button.Text = "取消"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(174, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "仪表地址："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(-2, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "安装罐号："
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.xOK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.xCancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(397, 190)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(183, 38)
        Me.TableLayoutPanel1.TabIndex = 18
        '
        'xItems
        '
        Me.xItems.BackgroundStyle.Class = "ItemPanel"
        Me.xItems.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular
        Me.xItems.ContainerControlProcessDialogKey = True
        Me.xItems.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xMainGauge, Me.xSecondGauge, Me.xLTGGauge, Me.xAlarmGauge})
        Me.xItems.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.xItems.Location = New System.Drawing.Point(0, 57)
        Me.xItems.Name = "xItems"
        Me.xItems.Size = New System.Drawing.Size(168, 102)
        Me.xItems.TabIndex = 32
        Me.xItems.Text = "ItemPanel1"
        '
        'xMainGauge
        '
        Me.xMainGauge.Checked = True
        Me.xMainGauge.Name = "xMainGauge"
        Me.xMainGauge.OptionGroup = "Gauge"
        Me.xMainGauge.Text = "主仪表"
        '
        'xSecondGauge
        '
        Me.xSecondGauge.Name = "xSecondGauge"
        Me.xSecondGauge.OptionGroup = "Gauge"
        Me.xSecondGauge.Text = "从仪表"
        '
        'xLTGGauge
        '
        Me.xLTGGauge.Name = "xLTGGauge"
        Me.xLTGGauge.OptionGroup = "Gauge"
        Me.xLTGGauge.Text = "LTD仪表"
        '
        'xAlarmGauge
        '
        Me.xAlarmGauge.Name = "xAlarmGauge"
        Me.xAlarmGauge.OptionGroup = "Gauge"
        Me.xAlarmGauge.Text = "报警仪表"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(592, 228)
        Me.ShapeContainer1.TabIndex = 33
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 1
        Me.LineShape2.X2 = 588
        Me.LineShape2.Y1 = 45
        Me.LineShape2.Y2 = 45
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 2
        Me.LineShape1.X2 = 589
        Me.LineShape1.Y1 = 178
        Me.LineShape1.Y2 = 178
        '
        'xTankName
        '
        Me.xTankName.AutoSize = True
        Me.xTankName.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular
        Me.xTankName.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xTankName.Location = New System.Drawing.Point(69, 11)
        Me.xTankName.Name = "xTankName"
        Me.xTankName.Size = New System.Drawing.Size(19, 16)
        Me.xTankName.TabIndex = 34
        Me.xTankName.Text = "--"
        '
        'FMCreateGaugeFromTank
        '
        Me.AcceptButton = Me.xOK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.xCancel_Button
        Me.ClientSize = New System.Drawing.Size(592, 228)
        Me.Controls.Add(Me.xTankName)
        Me.Controls.Add(Me.xItems)
        Me.Controls.Add(Me.xCOMM)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.xGaugeClass)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.xTextBoxRemark)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.xComboBoxState)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.xNumericUpDownAddress)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.EnableGlass = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMCreateGaugeFromTank"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "创建LNG仪表"
        CType(Me.xNumericUpDownAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xCOMM As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents xGaugeClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents xTextBoxRemark As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xComboBoxState As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents xOK_Button As System.Windows.Forms.Button
    Friend WithEvents xNumericUpDownAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents xCancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents xItems As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents xMainGauge As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xSecondGauge As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xLTGGauge As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents xAlarmGauge As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTankName As DevComponents.DotNetBar.LabelX

End Class

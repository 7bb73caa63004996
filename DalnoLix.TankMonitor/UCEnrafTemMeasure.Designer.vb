<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCEnrafTemMeasure
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.xButtonAvgTem = New System.Windows.Forms.Button()
        Me.xButtonTemValue = New System.Windows.Forms.Button()
        Me.xAvgTemLocation = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.xGasAvgTem = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.xProductAvgTem = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.xDataGridViewTem = New System.Windows.Forms.DataGridView()
        Me.xColumnIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanelEx1.SuspendLayout()
        CType(Me.xDataGridViewTem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xButtonAvgTem
        '
        Me.xButtonAvgTem.Location = New System.Drawing.Point(25, 202)
        Me.xButtonAvgTem.Name = "xButtonAvgTem"
        Me.xButtonAvgTem.Size = New System.Drawing.Size(98, 34)
        Me.xButtonAvgTem.TabIndex = 37
        Me.xButtonAvgTem.Text = "读平均温度"
        Me.xButtonAvgTem.UseVisualStyleBackColor = True
        '
        'xButtonTemValue
        '
        Me.xButtonTemValue.Location = New System.Drawing.Point(25, 160)
        Me.xButtonTemValue.Name = "xButtonTemValue"
        Me.xButtonTemValue.Size = New System.Drawing.Size(98, 36)
        Me.xButtonTemValue.TabIndex = 36
        Me.xButtonTemValue.Text = "读各点温度"
        Me.xButtonTemValue.UseVisualStyleBackColor = True
        '
        'xAvgTemLocation
        '
        Me.xAvgTemLocation.Location = New System.Drawing.Point(23, 115)
        Me.xAvgTemLocation.Name = "xAvgTemLocation"
        Me.xAvgTemLocation.ReadOnly = True
        Me.xAvgTemLocation.Size = New System.Drawing.Size(100, 21)
        Me.xAvgTemLocation.TabIndex = 35
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(23, 100)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(71, 12)
        Me.Label20.TabIndex = 34
        Me.Label20.Text = "安装位置(m)"
        '
        'xGasAvgTem
        '
        Me.xGasAvgTem.Location = New System.Drawing.Point(23, 72)
        Me.xGasAvgTem.Name = "xGasAvgTem"
        Me.xGasAvgTem.ReadOnly = True
        Me.xGasAvgTem.Size = New System.Drawing.Size(100, 21)
        Me.xGasAvgTem.TabIndex = 33
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(23, 57)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(101, 12)
        Me.Label22.TabIndex = 32
        Me.Label22.Text = "气相平均温度(℃)"
        '
        'xProductAvgTem
        '
        Me.xProductAvgTem.Location = New System.Drawing.Point(23, 28)
        Me.xProductAvgTem.Name = "xProductAvgTem"
        Me.xProductAvgTem.ReadOnly = True
        Me.xProductAvgTem.Size = New System.Drawing.Size(100, 21)
        Me.xProductAvgTem.TabIndex = 31
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(23, 13)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(101, 12)
        Me.Label24.TabIndex = 30
        Me.Label24.Text = "产品平均温度(℃)"
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.Label24)
        Me.PanelEx1.Controls.Add(Me.xButtonAvgTem)
        Me.PanelEx1.Controls.Add(Me.xProductAvgTem)
        Me.PanelEx1.Controls.Add(Me.xButtonTemValue)
        Me.PanelEx1.Controls.Add(Me.Label22)
        Me.PanelEx1.Controls.Add(Me.xAvgTemLocation)
        Me.PanelEx1.Controls.Add(Me.xGasAvgTem)
        Me.PanelEx1.Controls.Add(Me.Label20)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelEx1.Location = New System.Drawing.Point(316, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(154, 600)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 38
        '
        'xDataGridViewTem
        '
        Me.xDataGridViewTem.AllowUserToAddRows = False
        Me.xDataGridViewTem.AllowUserToDeleteRows = False
        Me.xDataGridViewTem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridViewTem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnIndex, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.xDataGridViewTem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridViewTem.Location = New System.Drawing.Point(0, 0)
        Me.xDataGridViewTem.Name = "xDataGridViewTem"
        Me.xDataGridViewTem.ReadOnly = True
        Me.xDataGridViewTem.RowHeadersVisible = False
        Me.xDataGridViewTem.RowTemplate.Height = 23
        Me.xDataGridViewTem.Size = New System.Drawing.Size(316, 600)
        Me.xDataGridViewTem.TabIndex = 39
        '
        'xColumnIndex
        '
        Me.xColumnIndex.HeaderText = "序号"
        Me.xColumnIndex.Name = "xColumnIndex"
        Me.xColumnIndex.ReadOnly = True
        Me.xColumnIndex.Width = 70
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "mInstallHeight"
        Me.DataGridViewTextBoxColumn2.HeaderText = "位置(m)"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 90
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "mValue"
        Me.DataGridViewTextBoxColumn3.HeaderText = "温度(℃)"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 120
        '
        'UCEnrafTemMeasure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xDataGridViewTem)
        Me.Controls.Add(Me.PanelEx1)
        Me.Name = "UCEnrafTemMeasure"
        Me.Size = New System.Drawing.Size(470, 600)
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        CType(Me.xDataGridViewTem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents xButtonAvgTem As System.Windows.Forms.Button
    Friend WithEvents xButtonTemValue As System.Windows.Forms.Button
    Friend WithEvents xAvgTemLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents xGasAvgTem As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents xProductAvgTem As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xDataGridViewTem As System.Windows.Forms.DataGridView
    Friend WithEvents xColumnIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class

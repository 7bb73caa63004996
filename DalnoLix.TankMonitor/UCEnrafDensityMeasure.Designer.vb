<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCEnrafDensityMeasure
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
        Me.xButtonStartDensityMeasure = New System.Windows.Forms.Button()
        Me.xTextDensityTime = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.xDobberLevel = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.xServoDensity = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.xTextCurrentDensity = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.xDataGridViewDensity = New System.Windows.Forms.DataGridView()
        Me.xColumnDensityIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnmMeterHeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnmDensityValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanelEx1.SuspendLayout()
        CType(Me.xDataGridViewDensity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xButtonStartDensityMeasure
        '
        Me.xButtonStartDensityMeasure.Location = New System.Drawing.Point(28, 207)
        Me.xButtonStartDensityMeasure.Name = "xButtonStartDensityMeasure"
        Me.xButtonStartDensityMeasure.Size = New System.Drawing.Size(91, 37)
        Me.xButtonStartDensityMeasure.TabIndex = 25
        Me.xButtonStartDensityMeasure.Text = "开始测量"
        Me.xButtonStartDensityMeasure.UseVisualStyleBackColor = True
        '
        'xTextDensityTime
        '
        Me.xTextDensityTime.Location = New System.Drawing.Point(19, 166)
        Me.xTextDensityTime.Name = "xTextDensityTime"
        Me.xTextDensityTime.ReadOnly = True
        Me.xTextDensityTime.Size = New System.Drawing.Size(140, 21)
        Me.xTextDensityTime.TabIndex = 24
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(19, 151)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 12)
        Me.Label18.TabIndex = 23
        Me.Label18.Text = "测量时间"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(126, 124)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 12)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "mm"
        '
        'xDobberLevel
        '
        Me.xDobberLevel.Location = New System.Drawing.Point(19, 121)
        Me.xDobberLevel.Name = "xDobberLevel"
        Me.xDobberLevel.ReadOnly = True
        Me.xDobberLevel.Size = New System.Drawing.Size(100, 21)
        Me.xDobberLevel.TabIndex = 21
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(19, 106)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 12)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "浮子位置"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(125, 81)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 12)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "kg/m3"
        '
        'xServoDensity
        '
        Me.xServoDensity.Location = New System.Drawing.Point(19, 78)
        Me.xServoDensity.Name = "xServoDensity"
        Me.xServoDensity.ReadOnly = True
        Me.xServoDensity.Size = New System.Drawing.Size(100, 21)
        Me.xServoDensity.TabIndex = 18
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(19, 63)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 12)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "测量伺服密度"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(124, 37)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 12)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "kg/m3"
        '
        'xTextCurrentDensity
        '
        Me.xTextCurrentDensity.Location = New System.Drawing.Point(19, 34)
        Me.xTextCurrentDensity.Name = "xTextCurrentDensity"
        Me.xTextCurrentDensity.ReadOnly = True
        Me.xTextCurrentDensity.Size = New System.Drawing.Size(100, 21)
        Me.xTextCurrentDensity.TabIndex = 15
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(19, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 12)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "测量前密度"
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.Label11)
        Me.PanelEx1.Controls.Add(Me.xButtonStartDensityMeasure)
        Me.PanelEx1.Controls.Add(Me.xTextCurrentDensity)
        Me.PanelEx1.Controls.Add(Me.xTextDensityTime)
        Me.PanelEx1.Controls.Add(Me.Label12)
        Me.PanelEx1.Controls.Add(Me.Label18)
        Me.PanelEx1.Controls.Add(Me.Label14)
        Me.PanelEx1.Controls.Add(Me.Label15)
        Me.PanelEx1.Controls.Add(Me.xServoDensity)
        Me.PanelEx1.Controls.Add(Me.xDobberLevel)
        Me.PanelEx1.Controls.Add(Me.Label13)
        Me.PanelEx1.Controls.Add(Me.Label16)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelEx1.Location = New System.Drawing.Point(381, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(215, 514)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 26
        '
        'xDataGridViewDensity
        '
        Me.xDataGridViewDensity.AllowUserToAddRows = False
        Me.xDataGridViewDensity.AllowUserToDeleteRows = False
        Me.xDataGridViewDensity.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridViewDensity.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnDensityIndex, Me.xColumnmMeterHeight, Me.xColumnmDensityValue})
        Me.xDataGridViewDensity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridViewDensity.Location = New System.Drawing.Point(0, 0)
        Me.xDataGridViewDensity.Name = "xDataGridViewDensity"
        Me.xDataGridViewDensity.ReadOnly = True
        Me.xDataGridViewDensity.RowHeadersVisible = False
        Me.xDataGridViewDensity.RowTemplate.Height = 23
        Me.xDataGridViewDensity.Size = New System.Drawing.Size(381, 514)
        Me.xDataGridViewDensity.TabIndex = 27
        '
        'xColumnDensityIndex
        '
        Me.xColumnDensityIndex.HeaderText = "序号"
        Me.xColumnDensityIndex.Name = "xColumnDensityIndex"
        Me.xColumnDensityIndex.ReadOnly = True
        Me.xColumnDensityIndex.Width = 70
        '
        'xColumnmMeterHeight
        '
        Me.xColumnmMeterHeight.DataPropertyName = "mMeterHeight"
        Me.xColumnmMeterHeight.HeaderText = "位置(m)"
        Me.xColumnmMeterHeight.Name = "xColumnmMeterHeight"
        Me.xColumnmMeterHeight.ReadOnly = True
        Me.xColumnmMeterHeight.Width = 90
        '
        'xColumnmDensityValue
        '
        Me.xColumnmDensityValue.DataPropertyName = "mDensityValue"
        Me.xColumnmDensityValue.HeaderText = "测量值（kg/m3）"
        Me.xColumnmDensityValue.Name = "xColumnmDensityValue"
        Me.xColumnmDensityValue.ReadOnly = True
        Me.xColumnmDensityValue.Width = 120
        '
        'UCEnrafDensityMeasure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xDataGridViewDensity)
        Me.Controls.Add(Me.PanelEx1)
        Me.Name = "UCEnrafDensityMeasure"
        Me.Size = New System.Drawing.Size(596, 514)
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        CType(Me.xDataGridViewDensity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xButtonStartDensityMeasure As System.Windows.Forms.Button
    Friend WithEvents xTextDensityTime As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents xDobberLevel As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents xServoDensity As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents xTextCurrentDensity As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xDataGridViewDensity As System.Windows.Forms.DataGridView
    Friend WithEvents xColumnDensityIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnmMeterHeight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnmDensityValue As System.Windows.Forms.DataGridViewTextBoxColumn

End Class

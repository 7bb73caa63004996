<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMRangeAndOverTime
    Inherits MaxFormBase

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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xSave = New DevComponents.DotNetBar.ButtonItem()
        Me.xDelete = New DevComponents.DotNetBar.ButtonItem()
        Me.xClose = New DevComponents.DotNetBar.ButtonItem()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.xHelp = New DevComponents.DotNetBar.LabelItem()
        Me.xDataGridView = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.xKeyColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xMinColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xSafeMinColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xSafeMaxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xMaxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xOverTimeColumn = New DevComponents.DotNetBar.Controls.DataGridViewIntegerInputColumn()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        '
        '
        '
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xSave, Me.xDelete, Me.xClose})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(720, 35)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.RibbonBar1.TabIndex = 1
        Me.RibbonBar1.Text = "RibbonBar1"
        '
        '
        '
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'xSave
        '
        Me.xSave.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xSave.Name = "xSave"
        Me.xSave.SubItemsExpandWidth = 14
        Me.xSave.Symbol = ChrW(&HF0C7)
        Me.xSave.Text = "保存"
        '
        'xDelete
        '
        Me.xDelete.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xDelete.Name = "xDelete"
        Me.xDelete.SubItemsExpandWidth = 14
        Me.xDelete.Symbol = ChrW(&HF068)
        Me.xDelete.Text = "删除"
        '
        'xClose
        '
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.Name = "xClose"
        Me.xClose.SubItemsExpandWidth = 14
        Me.xClose.Symbol = ChrW(&HF011)
        Me.xClose.Text = "关闭"
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xHelp})
        Me.Bar1.Location = New System.Drawing.Point(0, 416)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(720, 21)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Bar1.TabIndex = 2
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'xHelp
        '
        Me.xHelp.Name = "xHelp"
        Me.xHelp.Text = "    "
        '
        'xDataGridView
        '
        Me.xDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xKeyColumn, Me.xMinColumn, Me.xSafeMinColumn, Me.xSafeMaxColumn, Me.xMaxColumn, Me.xOverTimeColumn})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.xDataGridView.DefaultCellStyle = DataGridViewCellStyle5
        Me.xDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridView.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.xDataGridView.Location = New System.Drawing.Point(0, 35)
        Me.xDataGridView.Name = "xDataGridView"
        Me.xDataGridView.RowTemplate.Height = 23
        Me.xDataGridView.Size = New System.Drawing.Size(720, 381)
        Me.xDataGridView.TabIndex = 3
        Me.xDataGridView.VirtualMode = True
        '
        'xKeyColumn
        '
        Me.xKeyColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xKeyColumn.FillWeight = 25.0!
        Me.xKeyColumn.HeaderText = "字段"
        Me.xKeyColumn.MinimumWidth = 150
        Me.xKeyColumn.Name = "xKeyColumn"
        Me.xKeyColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xKeyColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'xMinColumn
        '
        Me.xMinColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xMinColumn.FillWeight = 15.0!
        Me.xMinColumn.HeaderText = "最小值"
        Me.xMinColumn.MinimumWidth = 100
        Me.xMinColumn.Name = "xMinColumn"
        Me.xMinColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'xSafeMinColumn
        '
        Me.xSafeMinColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xSafeMinColumn.FillWeight = 15.0!
        Me.xSafeMinColumn.HeaderText = "最小安全值"
        Me.xSafeMinColumn.MinimumWidth = 100
        Me.xSafeMinColumn.Name = "xSafeMinColumn"
        Me.xSafeMinColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'xSafeMaxColumn
        '
        Me.xSafeMaxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xSafeMaxColumn.FillWeight = 15.0!
        Me.xSafeMaxColumn.HeaderText = "最大安全值"
        Me.xSafeMaxColumn.MinimumWidth = 100
        Me.xSafeMaxColumn.Name = "xSafeMaxColumn"
        Me.xSafeMaxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'xMaxColumn
        '
        Me.xMaxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xMaxColumn.FillWeight = 15.0!
        Me.xMaxColumn.HeaderText = "最大值"
        Me.xMaxColumn.MinimumWidth = 100
        Me.xMaxColumn.Name = "xMaxColumn"
        Me.xMaxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'xOverTimeColumn
        '
        Me.xOverTimeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xOverTimeColumn.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.xOverTimeColumn.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xOverTimeColumn.BackgroundStyle.Class = "DataGridViewNumericBorder"
        Me.xOverTimeColumn.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.NullValue = "无"
        Me.xOverTimeColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.xOverTimeColumn.FillWeight = 15.0!
        Me.xOverTimeColumn.HeaderText = "超时（分钟）"
        Me.xOverTimeColumn.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.xOverTimeColumn.MinimumWidth = 100
        Me.xOverTimeColumn.Name = "xOverTimeColumn"
        Me.xOverTimeColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'FMRangeAndOverTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 437)
        Me.Controls.Add(Me.xDataGridView)
        Me.Controls.Add(Me.Bar1)
        Me.Controls.Add(Me.RibbonBar1)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMRangeAndOverTime"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "范围和超时设定"
        Me.TopMost = True
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xSave As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents xDataGridView As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents xHelp As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xKeyColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xMinColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xSafeMinColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xSafeMaxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xMaxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xOverTimeColumn As DevComponents.DotNetBar.Controls.DataGridViewIntegerInputColumn
    Friend WithEvents xDelete As DevComponents.DotNetBar.ButtonItem
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMListControlCacheManager
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.xDataGridView = New System.Windows.Forms.DataGridView()
        Me.xBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xDelete = New DevComponents.DotNetBar.ButtonItem()
        Me.xSave = New DevComponents.DotNetBar.ButtonItem()
        Me.xClose = New DevComponents.DotNetBar.ButtonItem()
        Me.xStatusBar = New DevComponents.DotNetBar.Metro.MetroStatusBar()
        Me.xHelp = New DevComponents.DotNetBar.LabelItem()
        Me.IntIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StrNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StrClassDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IntTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xStatusColumn = New DevComponents.DotNetBar.Controls.DataGridViewComboBoxExColumn()
        Me.IntOperatorIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DteoperateTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xDataGridView
        '
        Me.xDataGridView.AllowUserToOrderColumns = True
        Me.xDataGridView.AutoGenerateColumns = False
        Me.xDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IntIDDataGridViewTextBoxColumn, Me.StrNameDataGridViewTextBoxColumn, Me.xValueColumn, Me.StrClassDataGridViewTextBoxColumn, Me.IntTypeDataGridViewTextBoxColumn, Me.xStatusColumn, Me.IntOperatorIDDataGridViewTextBoxColumn, Me.DteoperateTimeDataGridViewTextBoxColumn})
        Me.xDataGridView.DataSource = Me.xBindingSource
        Me.xDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridView.Location = New System.Drawing.Point(0, 42)
        Me.xDataGridView.Name = "xDataGridView"
        Me.xDataGridView.RowHeadersVisible = False
        Me.xDataGridView.RowTemplate.Height = 23
        Me.xDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.xDataGridView.Size = New System.Drawing.Size(443, 258)
        Me.xDataGridView.TabIndex = 1
        '
        'xBindingSource
        '
        Me.xBindingSource.DataSource = GetType(DalnoLix.ShareModuleV201.ETListCache)
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        '
        '
        '
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xDelete, Me.xSave, Me.xClose})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(443, 42)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.RibbonBar1.TabIndex = 4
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
        Me.RibbonBar1.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle
        '
        'xDelete
        '
        Me.xDelete.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xDelete.Name = "xDelete"
        Me.xDelete.SubItemsExpandWidth = 14
        Me.xDelete.Symbol = ChrW(&HF056)
        Me.xDelete.Tag = "DalnoLix.Main.Config.ProductManage.Delete"
        Me.xDelete.Text = "删除"
        '
        'xSave
        '
        Me.xSave.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xSave.Name = "xSave"
        Me.xSave.SubItemsExpandWidth = 14
        Me.xSave.Symbol = ChrW(&HF0C7)
        Me.xSave.Text = "保存"
        '
        'xClose
        '
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.Name = "xClose"
        Me.xClose.SubItemsExpandWidth = 14
        Me.xClose.Symbol = ChrW(&HF05C)
        Me.xClose.Text = "关闭"
        '
        'xStatusBar
        '
        '
        '
        '
        Me.xStatusBar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xStatusBar.ContainerControlProcessDialogKey = True
        Me.xStatusBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.xStatusBar.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xStatusBar.ForeColor = System.Drawing.Color.White
        Me.xStatusBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xHelp})
        Me.xStatusBar.Location = New System.Drawing.Point(0, 300)
        Me.xStatusBar.Name = "xStatusBar"
        Me.xStatusBar.Size = New System.Drawing.Size(443, 29)
        Me.xStatusBar.TabIndex = 6
        Me.xStatusBar.Text = "MetroStatusBar1"
        '
        'xHelp
        '
        Me.xHelp.Name = "xHelp"
        '
        'IntIDDataGridViewTextBoxColumn
        '
        Me.IntIDDataGridViewTextBoxColumn.DataPropertyName = "intID"
        Me.IntIDDataGridViewTextBoxColumn.HeaderText = "intID"
        Me.IntIDDataGridViewTextBoxColumn.Name = "IntIDDataGridViewTextBoxColumn"
        Me.IntIDDataGridViewTextBoxColumn.Visible = False
        '
        'StrNameDataGridViewTextBoxColumn
        '
        Me.StrNameDataGridViewTextBoxColumn.DataPropertyName = "strName"
        Me.StrNameDataGridViewTextBoxColumn.HeaderText = "strName"
        Me.StrNameDataGridViewTextBoxColumn.Name = "StrNameDataGridViewTextBoxColumn"
        Me.StrNameDataGridViewTextBoxColumn.Visible = False
        '
        'xValueColumn
        '
        Me.xValueColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xValueColumn.DataPropertyName = "strValue"
        Me.xValueColumn.FillWeight = 50.0!
        Me.xValueColumn.HeaderText = "值"
        Me.xValueColumn.Name = "xValueColumn"
        '
        'StrClassDataGridViewTextBoxColumn
        '
        Me.StrClassDataGridViewTextBoxColumn.DataPropertyName = "strClass"
        Me.StrClassDataGridViewTextBoxColumn.HeaderText = "strClass"
        Me.StrClassDataGridViewTextBoxColumn.Name = "StrClassDataGridViewTextBoxColumn"
        Me.StrClassDataGridViewTextBoxColumn.Visible = False
        '
        'IntTypeDataGridViewTextBoxColumn
        '
        Me.IntTypeDataGridViewTextBoxColumn.DataPropertyName = "intType"
        Me.IntTypeDataGridViewTextBoxColumn.HeaderText = "intType"
        Me.IntTypeDataGridViewTextBoxColumn.Name = "IntTypeDataGridViewTextBoxColumn"
        Me.IntTypeDataGridViewTextBoxColumn.Visible = False
        '
        'xStatusColumn
        '
        Me.xStatusColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xStatusColumn.DataPropertyName = "sintState"
        Me.xStatusColumn.DisplayMember = "Text"
        Me.xStatusColumn.DropDownHeight = 106
        Me.xStatusColumn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xStatusColumn.DropDownWidth = 121
        Me.xStatusColumn.FillWeight = 30.0!
        Me.xStatusColumn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.xStatusColumn.HeaderText = "使用状态"
        Me.xStatusColumn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.xStatusColumn.IntegralHeight = False
        Me.xStatusColumn.ItemHeight = 16
        Me.xStatusColumn.Name = "xStatusColumn"
        Me.xStatusColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xStatusColumn.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'IntOperatorIDDataGridViewTextBoxColumn
        '
        Me.IntOperatorIDDataGridViewTextBoxColumn.DataPropertyName = "intOperatorID"
        Me.IntOperatorIDDataGridViewTextBoxColumn.HeaderText = "intOperatorID"
        Me.IntOperatorIDDataGridViewTextBoxColumn.Name = "IntOperatorIDDataGridViewTextBoxColumn"
        Me.IntOperatorIDDataGridViewTextBoxColumn.Visible = False
        '
        'DteoperateTimeDataGridViewTextBoxColumn
        '
        Me.DteoperateTimeDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DteoperateTimeDataGridViewTextBoxColumn.DataPropertyName = "dteoperateTime"
        Me.DteoperateTimeDataGridViewTextBoxColumn.FillWeight = 20.0!
        Me.DteoperateTimeDataGridViewTextBoxColumn.HeaderText = "更新时间"
        Me.DteoperateTimeDataGridViewTextBoxColumn.Name = "DteoperateTimeDataGridViewTextBoxColumn"
        '
        'FMListControlCacheManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(443, 329)
        Me.Controls.Add(Me.xDataGridView)
        Me.Controls.Add(Me.xStatusBar)
        Me.Controls.Add(Me.RibbonBar1)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMListControlCacheManager"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "选项列表编辑"
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xSave As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents xStatusBar As DevComponents.DotNetBar.Metro.MetroStatusBar
    Friend WithEvents xHelp As DevComponents.DotNetBar.LabelItem
    Friend WithEvents IntIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StrNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xValueColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StrClassDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IntTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xStatusColumn As DevComponents.DotNetBar.Controls.DataGridViewComboBoxExColumn
    Friend WithEvents IntOperatorIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DteoperateTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

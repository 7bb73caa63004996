<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMUserTaskManager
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
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xDelete = New DevComponents.DotNetBar.ButtonItem()
        Me.xSave = New DevComponents.DotNetBar.ButtonItem()
        Me.xClose = New DevComponents.DotNetBar.ButtonItem()
        Me.xStatusBar = New DevComponents.DotNetBar.Metro.MetroStatusBar()
        Me.xHelp = New DevComponents.DotNetBar.LabelItem()
        Me.DataGridViewComboBoxExColumn1 = New DevComponents.DotNetBar.Controls.DataGridViewComboBoxExColumn()
        Me.DataGridViewComboBoxExColumn2 = New DevComponents.DotNetBar.Controls.DataGridViewComboBoxExColumn()
        Me.DataGridViewComboBoxExColumn3 = New DevComponents.DotNetBar.Controls.DataGridViewComboBoxExColumn()
        Me.DataGridViewComboBoxExColumn4 = New DevComponents.DotNetBar.Controls.DataGridViewComboBoxExColumn()
        Me.xOrderIndexColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xUserTaskNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xTaskTypeColumn = New DevComponents.DotNetBar.Controls.DataGridViewComboBoxExColumn()
        Me.xStatusColumn = New DevComponents.DotNetBar.Controls.DataGridViewComboBoxExColumn()
        Me.xBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xDataGridView
        '
        Me.xDataGridView.AllowUserToOrderColumns = True
        Me.xDataGridView.AutoGenerateColumns = False
        Me.xDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xOrderIndexColumn, Me.xUserTaskNameColumn, Me.xTaskTypeColumn, Me.xStatusColumn})
        Me.xDataGridView.DataSource = Me.xBindingSource
        Me.xDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridView.Location = New System.Drawing.Point(0, 42)
        Me.xDataGridView.Name = "xDataGridView"
        Me.xDataGridView.RowHeadersVisible = False
        Me.xDataGridView.RowTemplate.Height = 23
        Me.xDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.xDataGridView.Size = New System.Drawing.Size(472, 258)
        Me.xDataGridView.TabIndex = 1
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xDelete, Me.xSave, Me.xClose})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(472, 42)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonBar1.TabIndex = 4
        Me.RibbonBar1.Text = "RibbonBar1"
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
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
        Me.xStatusBar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xStatusBar.ContainerControlProcessDialogKey = True
        Me.xStatusBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.xStatusBar.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xStatusBar.ForeColor = System.Drawing.Color.White
        Me.xStatusBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xHelp})
        Me.xStatusBar.Location = New System.Drawing.Point(0, 300)
        Me.xStatusBar.Name = "xStatusBar"
        Me.xStatusBar.Size = New System.Drawing.Size(472, 29)
        Me.xStatusBar.TabIndex = 5
        Me.xStatusBar.Text = "MetroStatusBar1"
        '
        'xHelp
        '
        Me.xHelp.Name = "xHelp"
        '
        'DataGridViewComboBoxExColumn1
        '
        Me.DataGridViewComboBoxExColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewComboBoxExColumn1.DataPropertyName = "mTaskType"
        Me.DataGridViewComboBoxExColumn1.DisplayMember = "Text"
        Me.DataGridViewComboBoxExColumn1.DropDownHeight = 106
        Me.DataGridViewComboBoxExColumn1.DropDownWidth = 121
        Me.DataGridViewComboBoxExColumn1.FillWeight = 30.0!
        Me.DataGridViewComboBoxExColumn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewComboBoxExColumn1.HeaderText = "作业类型"
        Me.DataGridViewComboBoxExColumn1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DataGridViewComboBoxExColumn1.IntegralHeight = False
        Me.DataGridViewComboBoxExColumn1.ItemHeight = 16
        Me.DataGridViewComboBoxExColumn1.Name = "DataGridViewComboBoxExColumn1"
        Me.DataGridViewComboBoxExColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxExColumn1.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'DataGridViewComboBoxExColumn2
        '
        Me.DataGridViewComboBoxExColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewComboBoxExColumn2.DataPropertyName = "mStatus"
        Me.DataGridViewComboBoxExColumn2.DisplayMember = "Text"
        Me.DataGridViewComboBoxExColumn2.DropDownHeight = 106
        Me.DataGridViewComboBoxExColumn2.DropDownWidth = 121
        Me.DataGridViewComboBoxExColumn2.FillWeight = 15.0!
        Me.DataGridViewComboBoxExColumn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewComboBoxExColumn2.HeaderText = "启用状态"
        Me.DataGridViewComboBoxExColumn2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DataGridViewComboBoxExColumn2.IntegralHeight = False
        Me.DataGridViewComboBoxExColumn2.ItemHeight = 16
        Me.DataGridViewComboBoxExColumn2.Name = "DataGridViewComboBoxExColumn2"
        Me.DataGridViewComboBoxExColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxExColumn2.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'DataGridViewComboBoxExColumn3
        '
        Me.DataGridViewComboBoxExColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewComboBoxExColumn3.DataPropertyName = "mTaskType"
        Me.DataGridViewComboBoxExColumn3.DisplayMember = "Text"
        Me.DataGridViewComboBoxExColumn3.DropDownHeight = 106
        Me.DataGridViewComboBoxExColumn3.DropDownWidth = 121
        Me.DataGridViewComboBoxExColumn3.FillWeight = 30.0!
        Me.DataGridViewComboBoxExColumn3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewComboBoxExColumn3.HeaderText = "作业类型"
        Me.DataGridViewComboBoxExColumn3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DataGridViewComboBoxExColumn3.IntegralHeight = False
        Me.DataGridViewComboBoxExColumn3.ItemHeight = 16
        Me.DataGridViewComboBoxExColumn3.Name = "DataGridViewComboBoxExColumn3"
        Me.DataGridViewComboBoxExColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxExColumn3.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'DataGridViewComboBoxExColumn4
        '
        Me.DataGridViewComboBoxExColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewComboBoxExColumn4.DataPropertyName = "mStatus"
        Me.DataGridViewComboBoxExColumn4.DisplayMember = "Text"
        Me.DataGridViewComboBoxExColumn4.DropDownHeight = 106
        Me.DataGridViewComboBoxExColumn4.DropDownWidth = 121
        Me.DataGridViewComboBoxExColumn4.FillWeight = 15.0!
        Me.DataGridViewComboBoxExColumn4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewComboBoxExColumn4.HeaderText = "启用状态"
        Me.DataGridViewComboBoxExColumn4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DataGridViewComboBoxExColumn4.IntegralHeight = False
        Me.DataGridViewComboBoxExColumn4.ItemHeight = 16
        Me.DataGridViewComboBoxExColumn4.Name = "DataGridViewComboBoxExColumn4"
        Me.DataGridViewComboBoxExColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxExColumn4.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'xOrderIndexColumn
        '
        Me.xOrderIndexColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xOrderIndexColumn.DataPropertyName = "mOrderIndex"
        Me.xOrderIndexColumn.FillWeight = 20.0!
        Me.xOrderIndexColumn.HeaderText = "显示顺序"
        Me.xOrderIndexColumn.Name = "xOrderIndexColumn"
        '
        'xUserTaskNameColumn
        '
        Me.xUserTaskNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xUserTaskNameColumn.DataPropertyName = "mUserTaskName"
        Me.xUserTaskNameColumn.FillWeight = 35.0!
        Me.xUserTaskNameColumn.HeaderText = "作业名称"
        Me.xUserTaskNameColumn.Name = "xUserTaskNameColumn"
        '
        'xTaskTypeColumn
        '
        Me.xTaskTypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xTaskTypeColumn.DataPropertyName = "mTaskType"
        Me.xTaskTypeColumn.DisplayMember = "Text"
        Me.xTaskTypeColumn.DropDownHeight = 106
        Me.xTaskTypeColumn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xTaskTypeColumn.DropDownWidth = 121
        Me.xTaskTypeColumn.FillWeight = 30.0!
        Me.xTaskTypeColumn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.xTaskTypeColumn.HeaderText = "作业类型"
        Me.xTaskTypeColumn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.xTaskTypeColumn.IntegralHeight = False
        Me.xTaskTypeColumn.ItemHeight = 16
        Me.xTaskTypeColumn.Name = "xTaskTypeColumn"
        Me.xTaskTypeColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xTaskTypeColumn.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'xStatusColumn
        '
        Me.xStatusColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xStatusColumn.DataPropertyName = "mStatus"
        Me.xStatusColumn.DisplayMember = "Text"
        Me.xStatusColumn.DropDownHeight = 106
        Me.xStatusColumn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xStatusColumn.DropDownWidth = 121
        Me.xStatusColumn.FillWeight = 15.0!
        Me.xStatusColumn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.xStatusColumn.HeaderText = "启用状态"
        Me.xStatusColumn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.xStatusColumn.IntegralHeight = False
        Me.xStatusColumn.ItemHeight = 16
        Me.xStatusColumn.Name = "xStatusColumn"
        Me.xStatusColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xStatusColumn.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'xBindingSource
        '
        Me.xBindingSource.DataSource = GetType(TellaRen.UserTaskType)
        '
        'FMUserTaskManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(472, 329)
        Me.Controls.Add(Me.xDataGridView)
        Me.Controls.Add(Me.xStatusBar)
        Me.Controls.Add(Me.RibbonBar1)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMUserTaskManager"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "缓存列表编辑"
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xDataGridView As Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xSave As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents IntIDDataGridViewTextBoxColumn As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StrNameDataGridViewTextBoxColumn As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StrValueDataGridViewTextBoxColumn As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StrClassDataGridViewTextBoxColumn As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IntTypeDataGridViewTextBoxColumn As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SintStateDataGridViewTextBoxColumn As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IntOperatorIDDataGridViewTextBoxColumn As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DteoperateTimeDataGridViewTextBoxColumn As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xBindingSource As Windows.Forms.BindingSource
    Friend WithEvents MOrderIndexDataGridViewTextBoxColumn As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MTaskTypeDataGridViewTextBoxColumn As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MUserTaskNameDataGridViewTextBoxColumn As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MStatusDataGridViewTextBoxColumn As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xStatusBar As DevComponents.DotNetBar.Metro.MetroStatusBar
    Friend WithEvents xHelp As DevComponents.DotNetBar.LabelItem
    Friend WithEvents DataGridViewComboBoxExColumn1 As DevComponents.DotNetBar.Controls.DataGridViewComboBoxExColumn
    Friend WithEvents DataGridViewComboBoxExColumn2 As DevComponents.DotNetBar.Controls.DataGridViewComboBoxExColumn
    Friend WithEvents DataGridViewComboBoxExColumn3 As DevComponents.DotNetBar.Controls.DataGridViewComboBoxExColumn
    Friend WithEvents DataGridViewComboBoxExColumn4 As DevComponents.DotNetBar.Controls.DataGridViewComboBoxExColumn
    Friend WithEvents xOrderIndexColumn As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xUserTaskNameColumn As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xTaskTypeColumn As DevComponents.DotNetBar.Controls.DataGridViewComboBoxExColumn
    Friend WithEvents xStatusColumn As DevComponents.DotNetBar.Controls.DataGridViewComboBoxExColumn
End Class

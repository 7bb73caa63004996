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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMListControlCacheManager))
        Me.xDataGridView = New System.Windows.Forms.DataGridView()
        Me.IntIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StrNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StrClassDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IntTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xStatusColumn = New DevComponents.DotNetBar.Controls.DataGridViewComboBoxExColumn()
        Me.IntOperatorIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DteoperateTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xDelete = New DevComponents.DotNetBar.ButtonItem()
        Me.xSave = New DevComponents.DotNetBar.ButtonItem()
        Me.xClose = New DevComponents.DotNetBar.ButtonItem()
        Me.xStatusBar = New DevComponents.DotNetBar.Metro.MetroStatusBar()
        Me.xHelp = New DevComponents.DotNetBar.LabelItem()
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xDataGridView
        '
        resources.ApplyResources(Me.xDataGridView, "xDataGridView")
        Me.xDataGridView.AllowUserToOrderColumns = True
        Me.xDataGridView.AutoGenerateColumns = False
        Me.xDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IntIDDataGridViewTextBoxColumn, Me.StrNameDataGridViewTextBoxColumn, Me.xValueColumn, Me.StrClassDataGridViewTextBoxColumn, Me.IntTypeDataGridViewTextBoxColumn, Me.xStatusColumn, Me.IntOperatorIDDataGridViewTextBoxColumn, Me.DteoperateTimeDataGridViewTextBoxColumn})
        Me.xDataGridView.DataSource = Me.xBindingSource
        Me.xDataGridView.Name = "xDataGridView"
        Me.xDataGridView.RowHeadersVisible = False
        Me.xDataGridView.RowTemplate.Height = 23
        Me.xDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'IntIDDataGridViewTextBoxColumn
        '
        Me.IntIDDataGridViewTextBoxColumn.DataPropertyName = "intID"
        resources.ApplyResources(Me.IntIDDataGridViewTextBoxColumn, "IntIDDataGridViewTextBoxColumn")
        Me.IntIDDataGridViewTextBoxColumn.Name = "IntIDDataGridViewTextBoxColumn"
        '
        'StrNameDataGridViewTextBoxColumn
        '
        Me.StrNameDataGridViewTextBoxColumn.DataPropertyName = "strName"
        resources.ApplyResources(Me.StrNameDataGridViewTextBoxColumn, "StrNameDataGridViewTextBoxColumn")
        Me.StrNameDataGridViewTextBoxColumn.Name = "StrNameDataGridViewTextBoxColumn"
        '
        'xValueColumn
        '
        Me.xValueColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xValueColumn.DataPropertyName = "strValue"
        Me.xValueColumn.FillWeight = 50.0!
        resources.ApplyResources(Me.xValueColumn, "xValueColumn")
        Me.xValueColumn.Name = "xValueColumn"
        '
        'StrClassDataGridViewTextBoxColumn
        '
        Me.StrClassDataGridViewTextBoxColumn.DataPropertyName = "strClass"
        resources.ApplyResources(Me.StrClassDataGridViewTextBoxColumn, "StrClassDataGridViewTextBoxColumn")
        Me.StrClassDataGridViewTextBoxColumn.Name = "StrClassDataGridViewTextBoxColumn"
        '
        'IntTypeDataGridViewTextBoxColumn
        '
        Me.IntTypeDataGridViewTextBoxColumn.DataPropertyName = "intType"
        resources.ApplyResources(Me.IntTypeDataGridViewTextBoxColumn, "IntTypeDataGridViewTextBoxColumn")
        Me.IntTypeDataGridViewTextBoxColumn.Name = "IntTypeDataGridViewTextBoxColumn"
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
        resources.ApplyResources(Me.xStatusColumn, "xStatusColumn")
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
        resources.ApplyResources(Me.IntOperatorIDDataGridViewTextBoxColumn, "IntOperatorIDDataGridViewTextBoxColumn")
        Me.IntOperatorIDDataGridViewTextBoxColumn.Name = "IntOperatorIDDataGridViewTextBoxColumn"
        '
        'DteoperateTimeDataGridViewTextBoxColumn
        '
        Me.DteoperateTimeDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DteoperateTimeDataGridViewTextBoxColumn.DataPropertyName = "dteoperateTime"
        Me.DteoperateTimeDataGridViewTextBoxColumn.FillWeight = 20.0!
        resources.ApplyResources(Me.DteoperateTimeDataGridViewTextBoxColumn, "DteoperateTimeDataGridViewTextBoxColumn")
        Me.DteoperateTimeDataGridViewTextBoxColumn.Name = "DteoperateTimeDataGridViewTextBoxColumn"
        '
        'xBindingSource
        '
        Me.xBindingSource.DataSource = GetType(DalnoLix.ShareModule.ETListCache)
        '
        'RibbonBar1
        '
        resources.ApplyResources(Me.RibbonBar1, "RibbonBar1")
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.DragDropSupport = True
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xDelete, Me.xSave, Me.xClose})
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        Me.RibbonBar1.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle
        '
        'xDelete
        '
        resources.ApplyResources(Me.xDelete, "xDelete")
        Me.xDelete.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xDelete.Name = "xDelete"
        Me.xDelete.SubItemsExpandWidth = 14
        Me.xDelete.Symbol = ChrW(&HF056)
        '
        'xSave
        '
        resources.ApplyResources(Me.xSave, "xSave")
        Me.xSave.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xSave.Name = "xSave"
        Me.xSave.SubItemsExpandWidth = 14
        Me.xSave.Symbol = ChrW(&HF0C7)
        '
        'xClose
        '
        resources.ApplyResources(Me.xClose, "xClose")
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.Name = "xClose"
        Me.xClose.SubItemsExpandWidth = 14
        Me.xClose.Symbol = ChrW(&HF05C)
        '
        'xStatusBar
        '
        resources.ApplyResources(Me.xStatusBar, "xStatusBar")
        Me.xStatusBar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xStatusBar.ContainerControlProcessDialogKey = True
        Me.xStatusBar.DragDropSupport = True
        Me.xStatusBar.ForeColor = System.Drawing.Color.White
        Me.xStatusBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xHelp})
        Me.xStatusBar.Name = "xStatusBar"
        '
        'xHelp
        '
        resources.ApplyResources(Me.xHelp, "xHelp")
        Me.xHelp.Name = "xHelp"
        '
        'FMListControlCacheManager
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xDataGridView)
        Me.Controls.Add(Me.xStatusBar)
        Me.Controls.Add(Me.RibbonBar1)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMListControlCacheManager"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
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

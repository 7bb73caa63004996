<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOperators
    Inherits MaxFormBase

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
        Me.xBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.xRibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xAdd = New DevComponents.DotNetBar.ButtonItem()
        Me.xModify = New DevComponents.DotNetBar.ButtonItem()
        Me.xDelete = New DevComponents.DotNetBar.ButtonItem()
        Me.xDataGridView = New System.Windows.Forms.DataGridView()
        Me.OperatorIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FUserGroupDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FPhoneDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OnlineDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.FLoginCountDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StateTextDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarkDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.xBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xBindingSource
        '
        Me.xBindingSource.DataSource = GetType(MaxUser)
        '
        'xRibbonBar1
        '
        Me.xRibbonBar1.AutoOverflowEnabled = True
        Me.xRibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBar1.ContainerControlProcessDialogKey = True
        Me.xRibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.xRibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xAdd, Me.xModify, Me.xDelete})
        Me.xRibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.xRibbonBar1.Name = "xRibbonBar1"
        Me.xRibbonBar1.Size = New System.Drawing.Size(825, 38)
        Me.xRibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xRibbonBar1.TabIndex = 2
        Me.xRibbonBar1.Text = "RibbonBar1"
        Me.xRibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBar1.TitleVisible = False
        '
        'xAdd
        '
        Me.xAdd.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xAdd.Image = Global.DalnoLix.My.Resources.Resources.rAdd_24
        Me.xAdd.Name = "xAdd"
        Me.xAdd.SubItemsExpandWidth = 14
        Me.xAdd.Tag = "DalnoLix.Main.Config.Operator.Add"
        Me.xAdd.Text = "添加"
        '
        'xModify
        '
        Me.xModify.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xModify.Image = Global.DalnoLix.My.Resources.Resources.rModify_24
        Me.xModify.Name = "xModify"
        Me.xModify.SubItemsExpandWidth = 14
        Me.xModify.Tag = "DalnoLix.Main.Config.Operator.Update"
        Me.xModify.Text = "修改"
        '
        'xDelete
        '
        Me.xDelete.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xDelete.Image = Global.DalnoLix.My.Resources.Resources.rDele_24
        Me.xDelete.Name = "xDelete"
        Me.xDelete.SubItemsExpandWidth = 14
        Me.xDelete.Tag = "DalnoLix.Main.Config.Operator.Delete"
        Me.xDelete.Text = "删除"
        Me.xDelete.Tooltip = "只有停用状态的数据才能删除"
        '
        'xDataGridView
        '
        Me.xDataGridView.AllowUserToAddRows = False
        Me.xDataGridView.AllowUserToDeleteRows = False
        Me.xDataGridView.AutoGenerateColumns = False
        Me.xDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OperatorIDDataGridViewTextBoxColumn, Me.FUserGroupDataGridViewTextBoxColumn, Me.FPhoneDataGridViewTextBoxColumn, Me.OnlineDataGridViewCheckBoxColumn, Me.FLoginCountDataGridViewTextBoxColumn, Me.StateTextDataGridViewTextBoxColumn, Me.RemarkDataGridViewTextBoxColumn})
        Me.xDataGridView.DataSource = Me.xBindingSource
        Me.xDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridView.Location = New System.Drawing.Point(0, 38)
        Me.xDataGridView.Name = "xDataGridView"
        Me.xDataGridView.ReadOnly = True
        Me.xDataGridView.RowTemplate.Height = 23
        Me.xDataGridView.Size = New System.Drawing.Size(825, 293)
        Me.xDataGridView.TabIndex = 3
        '
        'OperatorIDDataGridViewTextBoxColumn
        '
        Me.OperatorIDDataGridViewTextBoxColumn.DataPropertyName = "OperatorID"
        Me.OperatorIDDataGridViewTextBoxColumn.HeaderText = "操作员帐号"
        Me.OperatorIDDataGridViewTextBoxColumn.Name = "OperatorIDDataGridViewTextBoxColumn"
        Me.OperatorIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.OperatorIDDataGridViewTextBoxColumn.Width = 120
        '
        'FUserGroupDataGridViewTextBoxColumn
        '
        Me.FUserGroupDataGridViewTextBoxColumn.DataPropertyName = "fUserGroup"
        Me.FUserGroupDataGridViewTextBoxColumn.HeaderText = "所属组别"
        Me.FUserGroupDataGridViewTextBoxColumn.Name = "FUserGroupDataGridViewTextBoxColumn"
        Me.FUserGroupDataGridViewTextBoxColumn.ReadOnly = True
        Me.FUserGroupDataGridViewTextBoxColumn.Width = 150
        '
        'FPhoneDataGridViewTextBoxColumn
        '
        Me.FPhoneDataGridViewTextBoxColumn.DataPropertyName = "fPhone"
        Me.FPhoneDataGridViewTextBoxColumn.HeaderText = "手机"
        Me.FPhoneDataGridViewTextBoxColumn.Name = "FPhoneDataGridViewTextBoxColumn"
        Me.FPhoneDataGridViewTextBoxColumn.ReadOnly = True
        Me.FPhoneDataGridViewTextBoxColumn.Width = 120
        '
        'OnlineDataGridViewCheckBoxColumn
        '
        Me.OnlineDataGridViewCheckBoxColumn.DataPropertyName = "Online"
        Me.OnlineDataGridViewCheckBoxColumn.HeaderText = "在线"
        Me.OnlineDataGridViewCheckBoxColumn.Name = "OnlineDataGridViewCheckBoxColumn"
        Me.OnlineDataGridViewCheckBoxColumn.ReadOnly = True
        Me.OnlineDataGridViewCheckBoxColumn.Width = 60
        '
        'FLoginCountDataGridViewTextBoxColumn
        '
        Me.FLoginCountDataGridViewTextBoxColumn.DataPropertyName = "fLoginCount"
        Me.FLoginCountDataGridViewTextBoxColumn.HeaderText = "登陆次数"
        Me.FLoginCountDataGridViewTextBoxColumn.Name = "FLoginCountDataGridViewTextBoxColumn"
        Me.FLoginCountDataGridViewTextBoxColumn.ReadOnly = True
        Me.FLoginCountDataGridViewTextBoxColumn.Width = 80
        '
        'StateTextDataGridViewTextBoxColumn
        '
        Me.StateTextDataGridViewTextBoxColumn.DataPropertyName = "StateText"
        Me.StateTextDataGridViewTextBoxColumn.HeaderText = "状态"
        Me.StateTextDataGridViewTextBoxColumn.Name = "StateTextDataGridViewTextBoxColumn"
        Me.StateTextDataGridViewTextBoxColumn.ReadOnly = True
        '
        'RemarkDataGridViewTextBoxColumn
        '
        Me.RemarkDataGridViewTextBoxColumn.DataPropertyName = "remark"
        Me.RemarkDataGridViewTextBoxColumn.HeaderText = "备注"
        Me.RemarkDataGridViewTextBoxColumn.Name = "RemarkDataGridViewTextBoxColumn"
        Me.RemarkDataGridViewTextBoxColumn.ReadOnly = True
        Me.RemarkDataGridViewTextBoxColumn.Width = 150
        '
        'FrmOperators
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(825, 331)
        Me.Controls.Add(Me.xDataGridView)
        Me.Controls.Add(Me.xRibbonBar1)
        Me.DoubleBuffered = True
        Me.Name = "FrmOperators"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "操作员基础数据"
        CType(Me.xBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xRibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents xAdd As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xModify As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents OperatorIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FUserGroupDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FPhoneDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OnlineDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents FLoginCountDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StateTextDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemarkDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class

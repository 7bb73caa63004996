<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ListControlCacheManager
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container
        Me.gv1 = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.WinHelper = New DalnoLix.WinHelper
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton
        Me.TabListBindingNavigatorSaveItem = New System.Windows.Forms.ToolStripButton
        Me.TabListBindingNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.tbtnExit = New System.Windows.Forms.ToolStripButton
        Me.TabListTableAdapter = New DalnoLix.WinHelperTableAdapters.tabListTableAdapter
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WinHelper, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabListBindingNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabListBindingNavigator.SuspendLayout()
        Me.SuspendLayout()
        '
        'gv1
        '
        Me.gv1.AllowUserToAddRows = False
        Me.gv1.AllowUserToDeleteRows = False
        Me.gv1.AllowUserToOrderColumns = True
        Me.gv1.AutoGenerateColumns = False
        Me.gv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        Me.gv1.DataSource = Me.TabListBindingSource
        Me.gv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gv1.Location = New System.Drawing.Point(0, 25)
        Me.gv1.Name = "gv1"
        Me.gv1.ReadOnly = True
        Me.gv1.RowHeadersVisible = False
        Me.gv1.RowTemplate.Height = 23
        Me.gv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gv1.Size = New System.Drawing.Size(266, 275)
        Me.gv1.TabIndex = 1
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "intID"
        Me.DataGridViewTextBoxColumn1.HeaderText = "intID"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "strName"
        Me.DataGridViewTextBoxColumn2.HeaderText = "strName"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Visible = False
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "strValue"
        Me.DataGridViewTextBoxColumn3.HeaderText = "选择项"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "strClass"
        Me.DataGridViewTextBoxColumn4.HeaderText = "strClass"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "intType"
        Me.DataGridViewTextBoxColumn5.HeaderText = "intType"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Visible = False
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "sintState"
        Me.DataGridViewTextBoxColumn6.HeaderText = "sintState"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "intOperatorID"
        Me.DataGridViewTextBoxColumn7.HeaderText = "intOperatorID"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "dteoperateTime"
        Me.DataGridViewTextBoxColumn8.HeaderText = "dteoperateTime"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Visible = False
        '
        'TabListBindingSource
        '
        Me.TabListBindingSource.DataMember = "tabList"
        Me.TabListBindingSource.DataSource = Me.WinHelper
        '
        'WinHelper
        '
        Me.WinHelper.DataSetName = "WinHelper"
        Me.WinHelper.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.Image = My.Resources.Resources.ImgAdd
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
        Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(52, 22)
        Me.BindingNavigatorAddNewItem.Text = "添加"
        '
        'BindingNavigatorDeleteItem
        '
        Me.BindingNavigatorDeleteItem.Image = My.Resources.Resources.ImgDelete
        Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
        Me.BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(52, 22)
        Me.BindingNavigatorDeleteItem.Text = "删除"
        '
        'TabListBindingNavigatorSaveItem
        '
        Me.TabListBindingNavigatorSaveItem.Image = My.Resources.Resources.ImgModify
        Me.TabListBindingNavigatorSaveItem.Name = "TabListBindingNavigatorSaveItem"
        Me.TabListBindingNavigatorSaveItem.Size = New System.Drawing.Size(52, 22)
        Me.TabListBindingNavigatorSaveItem.Text = "修改"
        '
        'TabListBindingNavigator
        '
        Me.TabListBindingNavigator.AddNewItem = Nothing
        Me.TabListBindingNavigator.BindingSource = Me.TabListBindingSource
        Me.TabListBindingNavigator.CountItem = Nothing
        Me.TabListBindingNavigator.DeleteItem = Nothing
        Me.TabListBindingNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorAddNewItem, Me.TabListBindingNavigatorSaveItem, Me.BindingNavigatorDeleteItem, Me.tbtnExit})
        Me.TabListBindingNavigator.Location = New System.Drawing.Point(0, 0)
        Me.TabListBindingNavigator.MoveFirstItem = Nothing
        Me.TabListBindingNavigator.MoveLastItem = Nothing
        Me.TabListBindingNavigator.MoveNextItem = Nothing
        Me.TabListBindingNavigator.MovePreviousItem = Nothing
        Me.TabListBindingNavigator.Name = "TabListBindingNavigator"
        Me.TabListBindingNavigator.PositionItem = Nothing
        Me.TabListBindingNavigator.Size = New System.Drawing.Size(266, 25)
        Me.TabListBindingNavigator.TabIndex = 0
        Me.TabListBindingNavigator.Text = "BindingNavigator1"
        '
        'tbtnExit
        '
        Me.tbtnExit.Image = My.Resources.Resources.ImgClose
        Me.tbtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnExit.Name = "tbtnExit"
        Me.tbtnExit.Size = New System.Drawing.Size(52, 22)
        Me.tbtnExit.Text = "退出"
        '
        'TabListTableAdapter
        '
        Me.TabListTableAdapter.ClearBeforeFill = True
        '
        'ListControlCacheManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(266, 300)
        Me.Controls.Add(Me.gv1)
        Me.Controls.Add(Me.TabListBindingNavigator)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ListControlCacheManager"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "缓存列表编辑"
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WinHelper, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabListBindingNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabListBindingNavigator.ResumeLayout(False)
        Me.TabListBindingNavigator.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WinHelper As DalnoLix.WinHelper
    Friend WithEvents TabListBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TabListTableAdapter As DalnoLix.WinHelperTableAdapters.tabListTableAdapter
    Friend WithEvents gv1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BindingNavigatorAddNewItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorDeleteItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabListBindingNavigatorSaveItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabListBindingNavigator As System.Windows.Forms.BindingNavigator
    Friend WithEvents tbtnExit As System.Windows.Forms.ToolStripButton
End Class

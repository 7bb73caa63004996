<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTrainBase
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTrainBase))
        Me.TrainBindingNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.ArcTrain1 = New DalnoLix.ArcTrain()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbState = New System.Windows.Forms.ToolStripComboBox()
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton()
        Me.ArcCarsBindingNavigatorSaveItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.TrainDataGridView = New System.Windows.Forms.DataGridView()
        Me.StateString = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IntIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TrainCodeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FactoryDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WeightSelfDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WeightCarryDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DteRepair1DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OwnerDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactPersonDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StrRemarkDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserCodeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UpdateTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UpdateStampDataGridViewImageColumn = New System.Windows.Forms.DataGridViewImageColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblHelp = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ArcTrainTableAdapter1 = New DalnoLix.ArcTrainTableAdapters.ArcTrainTableAdapter()
        CType(Me.TrainBindingNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TrainBindingNavigator.SuspendLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcTrain1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrainDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TrainBindingNavigator
        '
        Me.TrainBindingNavigator.AddNewItem = Nothing
        Me.TrainBindingNavigator.BindingSource = Me.BindingSource1
        Me.TrainBindingNavigator.CountItem = Nothing
        Me.TrainBindingNavigator.DeleteItem = Nothing
        Me.TrainBindingNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cmbState, Me.BindingNavigatorAddNewItem, Me.ArcCarsBindingNavigatorSaveItem, Me.BindingNavigatorDeleteItem})
        Me.TrainBindingNavigator.Location = New System.Drawing.Point(0, 0)
        Me.TrainBindingNavigator.MoveFirstItem = Nothing
        Me.TrainBindingNavigator.MoveLastItem = Nothing
        Me.TrainBindingNavigator.MoveNextItem = Nothing
        Me.TrainBindingNavigator.MovePreviousItem = Nothing
        Me.TrainBindingNavigator.Name = "TrainBindingNavigator"
        Me.TrainBindingNavigator.PositionItem = Nothing
        Me.TrainBindingNavigator.Size = New System.Drawing.Size(642, 25)
        Me.TrainBindingNavigator.TabIndex = 2
        Me.TrainBindingNavigator.Text = "BindingNavigator1"
        '
        'BindingSource1
        '
        Me.BindingSource1.DataMember = "ArcTrain"
        Me.BindingSource1.DataSource = Me.ArcTrain1
        '
        'ArcTrain1
        '
        Me.ArcTrain1.DataSetName = "ArcTrain"
        Me.ArcTrain1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(35, 22)
        Me.ToolStripLabel1.Text = "状态:"
        '
        'cmbState
        '
        Me.cmbState.Name = "cmbState"
        Me.cmbState.Size = New System.Drawing.Size(121, 25)
        '
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.Image = CType(resources.GetObject("BindingNavigatorAddNewItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
        Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(52, 22)
        Me.BindingNavigatorAddNewItem.Text = "新添"
        '
        'ArcCarsBindingNavigatorSaveItem
        '
        Me.ArcCarsBindingNavigatorSaveItem.Image = CType(resources.GetObject("ArcCarsBindingNavigatorSaveItem.Image"), System.Drawing.Image)
        Me.ArcCarsBindingNavigatorSaveItem.Name = "ArcCarsBindingNavigatorSaveItem"
        Me.ArcCarsBindingNavigatorSaveItem.Size = New System.Drawing.Size(52, 22)
        Me.ArcCarsBindingNavigatorSaveItem.Text = "修改"
        '
        'BindingNavigatorDeleteItem
        '
        Me.BindingNavigatorDeleteItem.Image = CType(resources.GetObject("BindingNavigatorDeleteItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
        Me.BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(52, 22)
        Me.BindingNavigatorDeleteItem.Text = "删除"
        Me.BindingNavigatorDeleteItem.ToolTipText = "只有状态设置为暂停使用，才能删除"
        '
        'TrainDataGridView
        '
        Me.TrainDataGridView.AllowUserToAddRows = False
        Me.TrainDataGridView.AutoGenerateColumns = False
        Me.TrainDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TrainDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.StateString, Me.IntIDDataGridViewTextBoxColumn, Me.TrainCodeDataGridViewTextBoxColumn, Me.FactoryDataGridViewTextBoxColumn, Me.CreateTimeDataGridViewTextBoxColumn, Me.WeightSelfDataGridViewTextBoxColumn, Me.WeightCarryDataGridViewTextBoxColumn, Me.DteRepair1DataGridViewTextBoxColumn, Me.OwnerDataGridViewTextBoxColumn, Me.ContactPersonDataGridViewTextBoxColumn, Me.StrRemarkDataGridViewTextBoxColumn, Me.StateDataGridViewTextBoxColumn, Me.UserCodeDataGridViewTextBoxColumn, Me.UpdateTimeDataGridViewTextBoxColumn, Me.UpdateStampDataGridViewImageColumn})
        Me.TrainDataGridView.DataSource = Me.BindingSource1
        Me.TrainDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrainDataGridView.Location = New System.Drawing.Point(0, 25)
        Me.TrainDataGridView.Name = "TrainDataGridView"
        Me.TrainDataGridView.ReadOnly = True
        Me.TrainDataGridView.RowTemplate.Height = 23
        Me.TrainDataGridView.Size = New System.Drawing.Size(642, 313)
        Me.TrainDataGridView.TabIndex = 3
        '
        'StateString
        '
        Me.StateString.HeaderText = "状态"
        Me.StateString.Name = "StateString"
        Me.StateString.ReadOnly = True
        '
        'IntIDDataGridViewTextBoxColumn
        '
        Me.IntIDDataGridViewTextBoxColumn.DataPropertyName = "intID"
        Me.IntIDDataGridViewTextBoxColumn.HeaderText = "intID"
        Me.IntIDDataGridViewTextBoxColumn.Name = "IntIDDataGridViewTextBoxColumn"
        Me.IntIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.IntIDDataGridViewTextBoxColumn.Visible = False
        '
        'TrainCodeDataGridViewTextBoxColumn
        '
        Me.TrainCodeDataGridViewTextBoxColumn.DataPropertyName = "trainCode"
        Me.TrainCodeDataGridViewTextBoxColumn.HeaderText = "火车编号"
        Me.TrainCodeDataGridViewTextBoxColumn.Name = "TrainCodeDataGridViewTextBoxColumn"
        Me.TrainCodeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FactoryDataGridViewTextBoxColumn
        '
        Me.FactoryDataGridViewTextBoxColumn.DataPropertyName = "factory"
        Me.FactoryDataGridViewTextBoxColumn.HeaderText = "生产厂家"
        Me.FactoryDataGridViewTextBoxColumn.Name = "FactoryDataGridViewTextBoxColumn"
        Me.FactoryDataGridViewTextBoxColumn.ReadOnly = True
        '
        'CreateTimeDataGridViewTextBoxColumn
        '
        Me.CreateTimeDataGridViewTextBoxColumn.DataPropertyName = "createTime"
        Me.CreateTimeDataGridViewTextBoxColumn.HeaderText = "出厂日期"
        Me.CreateTimeDataGridViewTextBoxColumn.Name = "CreateTimeDataGridViewTextBoxColumn"
        Me.CreateTimeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'WeightSelfDataGridViewTextBoxColumn
        '
        Me.WeightSelfDataGridViewTextBoxColumn.DataPropertyName = "weightSelf"
        Me.WeightSelfDataGridViewTextBoxColumn.HeaderText = "自重"
        Me.WeightSelfDataGridViewTextBoxColumn.Name = "WeightSelfDataGridViewTextBoxColumn"
        Me.WeightSelfDataGridViewTextBoxColumn.ReadOnly = True
        '
        'WeightCarryDataGridViewTextBoxColumn
        '
        Me.WeightCarryDataGridViewTextBoxColumn.DataPropertyName = "weightCarry"
        Me.WeightCarryDataGridViewTextBoxColumn.HeaderText = "载重"
        Me.WeightCarryDataGridViewTextBoxColumn.Name = "WeightCarryDataGridViewTextBoxColumn"
        Me.WeightCarryDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DteRepair1DataGridViewTextBoxColumn
        '
        Me.DteRepair1DataGridViewTextBoxColumn.DataPropertyName = "dteRepair1"
        Me.DteRepair1DataGridViewTextBoxColumn.HeaderText = "最近维修日期"
        Me.DteRepair1DataGridViewTextBoxColumn.Name = "DteRepair1DataGridViewTextBoxColumn"
        Me.DteRepair1DataGridViewTextBoxColumn.ReadOnly = True
        '
        'OwnerDataGridViewTextBoxColumn
        '
        Me.OwnerDataGridViewTextBoxColumn.DataPropertyName = "owner"
        Me.OwnerDataGridViewTextBoxColumn.HeaderText = "所有者"
        Me.OwnerDataGridViewTextBoxColumn.Name = "OwnerDataGridViewTextBoxColumn"
        Me.OwnerDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ContactPersonDataGridViewTextBoxColumn
        '
        Me.ContactPersonDataGridViewTextBoxColumn.DataPropertyName = "ContactPerson"
        Me.ContactPersonDataGridViewTextBoxColumn.HeaderText = "驾驶员"
        Me.ContactPersonDataGridViewTextBoxColumn.Name = "ContactPersonDataGridViewTextBoxColumn"
        Me.ContactPersonDataGridViewTextBoxColumn.ReadOnly = True
        '
        'StrRemarkDataGridViewTextBoxColumn
        '
        Me.StrRemarkDataGridViewTextBoxColumn.DataPropertyName = "strRemark"
        Me.StrRemarkDataGridViewTextBoxColumn.HeaderText = "备注"
        Me.StrRemarkDataGridViewTextBoxColumn.Name = "StrRemarkDataGridViewTextBoxColumn"
        Me.StrRemarkDataGridViewTextBoxColumn.ReadOnly = True
        '
        'StateDataGridViewTextBoxColumn
        '
        Me.StateDataGridViewTextBoxColumn.DataPropertyName = "State"
        Me.StateDataGridViewTextBoxColumn.HeaderText = "状态"
        Me.StateDataGridViewTextBoxColumn.Name = "StateDataGridViewTextBoxColumn"
        Me.StateDataGridViewTextBoxColumn.ReadOnly = True
        Me.StateDataGridViewTextBoxColumn.Visible = False
        '
        'UserCodeDataGridViewTextBoxColumn
        '
        Me.UserCodeDataGridViewTextBoxColumn.DataPropertyName = "userCode"
        Me.UserCodeDataGridViewTextBoxColumn.HeaderText = "userCode"
        Me.UserCodeDataGridViewTextBoxColumn.Name = "UserCodeDataGridViewTextBoxColumn"
        Me.UserCodeDataGridViewTextBoxColumn.ReadOnly = True
        Me.UserCodeDataGridViewTextBoxColumn.Visible = False
        '
        'UpdateTimeDataGridViewTextBoxColumn
        '
        Me.UpdateTimeDataGridViewTextBoxColumn.DataPropertyName = "updateTime"
        Me.UpdateTimeDataGridViewTextBoxColumn.HeaderText = "updateTime"
        Me.UpdateTimeDataGridViewTextBoxColumn.Name = "UpdateTimeDataGridViewTextBoxColumn"
        Me.UpdateTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.UpdateTimeDataGridViewTextBoxColumn.Visible = False
        '
        'UpdateStampDataGridViewImageColumn
        '
        Me.UpdateStampDataGridViewImageColumn.DataPropertyName = "updateStamp"
        Me.UpdateStampDataGridViewImageColumn.HeaderText = "updateStamp"
        Me.UpdateStampDataGridViewImageColumn.Name = "UpdateStampDataGridViewImageColumn"
        Me.UpdateStampDataGridViewImageColumn.ReadOnly = True
        Me.UpdateStampDataGridViewImageColumn.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lblHelp})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 316)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(642, 22)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(59, 17)
        Me.ToolStripStatusLabel1.Text = "帮助信息:"
        '
        'lblHelp
        '
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(33, 17)
        Me.lblHelp.Text = "-----"
        '
        'ArcTrainTableAdapter1
        '
        Me.ArcTrainTableAdapter1.ClearBeforeFill = True
        '
        'FrmTrainBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(642, 338)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TrainDataGridView)
        Me.Controls.Add(Me.TrainBindingNavigator)
        Me.Name = "FrmTrainBase"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "火车信息"
        CType(Me.TrainBindingNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TrainBindingNavigator.ResumeLayout(False)
        Me.TrainBindingNavigator.PerformLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcTrain1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrainDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ArcTrain1 As DalnoLix.ArcTrain
    Friend WithEvents ArcTrainTableAdapter1 As DalnoLix.ArcTrainTableAdapters.ArcTrainTableAdapter
    Friend WithEvents TrainBindingNavigator As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorAddNewItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents ArcCarsBindingNavigatorSaveItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorDeleteItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents TrainDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents IntIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TrainCodeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FactoryDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WeightSelfDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WeightCarryDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DteRepair1DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OwnerDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContactPersonDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StrRemarkDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StateString As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserCodeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UpdateTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UpdateStampDataGridViewImageColumn As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblHelp As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbState As System.Windows.Forms.ToolStripComboBox
End Class

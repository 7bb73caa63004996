<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCTankTask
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xBtnNewTask = New DevComponents.DotNetBar.ButtonItem()
        Me.xRemind = New DevComponents.DotNetBar.ButtonItem()
        Me.xbtnEndTask = New DevComponents.DotNetBar.ButtonItem()
        Me.xBtnDelete = New DevComponents.DotNetBar.ButtonItem()
        Me.xAddFlowView = New DevComponents.DotNetBar.ButtonItem()
        Me.xClose = New DevComponents.DotNetBar.ButtonItem()
        Me.xBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.xDataGridView1 = New System.Windows.Forms.DataGridView()
        Me.FTankNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnfGID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnTaskTypeText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnfBeginSubGID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FProductNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FBeginTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnExpected = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FEndTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FEndFlagDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.FBeginOperatorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FEndOperatorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAutoTaskDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.fContextTank = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnContext = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.FRemarkDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fContextGID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnFTaskType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.xBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xDataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xBtnNewTask, Me.xRemind, Me.xbtnEndTask, Me.xBtnDelete, Me.xAddFlowView, Me.xClose})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(1445, 31)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.RibbonBar1.TabIndex = 0
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'xBtnNewTask
        '
        Me.xBtnNewTask.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xBtnNewTask.Name = "xBtnNewTask"
        Me.xBtnNewTask.SubItemsExpandWidth = 14
        Me.xBtnNewTask.Symbol = ChrW(&HF04B)
        Me.xBtnNewTask.Tag = "DalnoLix.TankMonitor.Access.TankTask.New"
        Me.xBtnNewTask.Text = "开始新作业"
        '
        'xRemind
        '
        Me.xRemind.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xRemind.Name = "xRemind"
        Me.xRemind.SubItemsExpandWidth = 14
        Me.xRemind.Symbol = ChrW(&HF0A2)
        Me.xRemind.Tag = "DalnoLix.TankMonitor.Access.TankTask.New"
        Me.xRemind.Text = "提醒设置"
        '
        'xbtnEndTask
        '
        Me.xbtnEndTask.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xbtnEndTask.Name = "xbtnEndTask"
        Me.xbtnEndTask.SubItemsExpandWidth = 14
        Me.xbtnEndTask.Symbol = ChrW(&HF04D)
        Me.xbtnEndTask.Tag = "DalnoLix.TankMonitor.Access.TankTask.End"
        Me.xbtnEndTask.Text = "结束作业"
        '
        'xBtnDelete
        '
        Me.xBtnDelete.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xBtnDelete.Name = "xBtnDelete"
        Me.xBtnDelete.SubItemsExpandWidth = 14
        Me.xBtnDelete.Symbol = ChrW(&HF00D)
        Me.xBtnDelete.Tag = "DalnoLix.TankMonitor.Access.TankTask.Delete"
        Me.xBtnDelete.Text = "删除作业"
        '
        'xAddFlowView
        '
        Me.xAddFlowView.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xAddFlowView.Name = "xAddFlowView"
        Me.xAddFlowView.SubItemsExpandWidth = 14
        Me.xAddFlowView.Symbol = ChrW(&HF080)
        Me.xAddFlowView.Text = "加入流量监视"
        Me.xAddFlowView.Visible = False
        '
        'xClose
        '
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.Name = "xClose"
        Me.xClose.SubItemsExpandWidth = 14
        Me.xClose.Symbol = ChrW(&HF011)
        Me.xClose.Text = "关闭"
        '
        'xBindingSource1
        '
        Me.xBindingSource1.DataSource = GetType(DalnoLix.Entity.TM_Data_TankTask)
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Bar1.Location = New System.Drawing.Point(0, 284)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(1445, 25)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Bar1.TabIndex = 1
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'xDataGridView1
        '
        Me.xDataGridView1.AllowUserToAddRows = False
        Me.xDataGridView1.AllowUserToDeleteRows = False
        Me.xDataGridView1.AutoGenerateColumns = False
        Me.xDataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FTankNameDataGridViewTextBoxColumn, Me.xColumnfGID, Me.xColumnTaskTypeText, Me.xColumnfBeginSubGID, Me.FProductNameDataGridViewTextBoxColumn, Me.FBeginTimeDataGridViewTextBoxColumn, Me.xColumnExpected, Me.FEndTimeDataGridViewTextBoxColumn, Me.FEndFlagDataGridViewCheckBoxColumn, Me.FBeginOperatorDataGridViewTextBoxColumn, Me.FEndOperatorDataGridViewTextBoxColumn, Me.FAutoTaskDataGridViewCheckBoxColumn, Me.fContextTank, Me.xColumnContext, Me.FRemarkDataGridViewTextBoxColumn, Me.fContextGID, Me.xColumnFTaskType})
        Me.xDataGridView1.DataSource = Me.xBindingSource1
        Me.xDataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridView1.Location = New System.Drawing.Point(0, 31)
        Me.xDataGridView1.Name = "xDataGridView1"
        Me.xDataGridView1.ReadOnly = True
        Me.xDataGridView1.RowTemplate.Height = 23
        Me.xDataGridView1.Size = New System.Drawing.Size(1445, 253)
        Me.xDataGridView1.TabIndex = 2
        '
        'FTankNameDataGridViewTextBoxColumn
        '
        Me.FTankNameDataGridViewTextBoxColumn.DataPropertyName = "fTankName"
        Me.FTankNameDataGridViewTextBoxColumn.HeaderText = "罐名"
        Me.FTankNameDataGridViewTextBoxColumn.Name = "FTankNameDataGridViewTextBoxColumn"
        Me.FTankNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'xColumnfGID
        '
        Me.xColumnfGID.DataPropertyName = "fGID"
        Me.xColumnfGID.HeaderText = "fGID"
        Me.xColumnfGID.Name = "xColumnfGID"
        Me.xColumnfGID.ReadOnly = True
        Me.xColumnfGID.Visible = False
        '
        'xColumnTaskTypeText
        '
        Me.xColumnTaskTypeText.HeaderText = "作业类型"
        Me.xColumnTaskTypeText.Name = "xColumnTaskTypeText"
        Me.xColumnTaskTypeText.ReadOnly = True
        '
        'xColumnfBeginSubGID
        '
        Me.xColumnfBeginSubGID.DataPropertyName = "fBeginSubGID"
        Me.xColumnfBeginSubGID.HeaderText = "fBeginSubGID"
        Me.xColumnfBeginSubGID.Name = "xColumnfBeginSubGID"
        Me.xColumnfBeginSubGID.ReadOnly = True
        Me.xColumnfBeginSubGID.Visible = False
        '
        'FProductNameDataGridViewTextBoxColumn
        '
        Me.FProductNameDataGridViewTextBoxColumn.DataPropertyName = "fProductName"
        Me.FProductNameDataGridViewTextBoxColumn.HeaderText = "品名"
        Me.FProductNameDataGridViewTextBoxColumn.Name = "FProductNameDataGridViewTextBoxColumn"
        Me.FProductNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FBeginTimeDataGridViewTextBoxColumn
        '
        Me.FBeginTimeDataGridViewTextBoxColumn.DataPropertyName = "fBeginTime"
        Me.FBeginTimeDataGridViewTextBoxColumn.HeaderText = "开始时间"
        Me.FBeginTimeDataGridViewTextBoxColumn.Name = "FBeginTimeDataGridViewTextBoxColumn"
        Me.FBeginTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FBeginTimeDataGridViewTextBoxColumn.Width = 120
        '
        'xColumnExpected
        '
        Me.xColumnExpected.HeaderText = "预计时间"
        Me.xColumnExpected.Name = "xColumnExpected"
        Me.xColumnExpected.ReadOnly = True
        '
        'FEndTimeDataGridViewTextBoxColumn
        '
        Me.FEndTimeDataGridViewTextBoxColumn.DataPropertyName = "fEndTime"
        DataGridViewCellStyle1.Format = "g"
        DataGridViewCellStyle1.NullValue = "未结束"
        Me.FEndTimeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.FEndTimeDataGridViewTextBoxColumn.HeaderText = "结束时间"
        Me.FEndTimeDataGridViewTextBoxColumn.Name = "FEndTimeDataGridViewTextBoxColumn"
        Me.FEndTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FEndTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FEndFlagDataGridViewCheckBoxColumn
        '
        Me.FEndFlagDataGridViewCheckBoxColumn.DataPropertyName = "fEndFlag"
        Me.FEndFlagDataGridViewCheckBoxColumn.HeaderText = "已结束"
        Me.FEndFlagDataGridViewCheckBoxColumn.Name = "FEndFlagDataGridViewCheckBoxColumn"
        Me.FEndFlagDataGridViewCheckBoxColumn.ReadOnly = True
        Me.FEndFlagDataGridViewCheckBoxColumn.Width = 70
        '
        'FBeginOperatorDataGridViewTextBoxColumn
        '
        Me.FBeginOperatorDataGridViewTextBoxColumn.DataPropertyName = "fBeginOperator"
        Me.FBeginOperatorDataGridViewTextBoxColumn.HeaderText = "开始人"
        Me.FBeginOperatorDataGridViewTextBoxColumn.Name = "FBeginOperatorDataGridViewTextBoxColumn"
        Me.FBeginOperatorDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FEndOperatorDataGridViewTextBoxColumn
        '
        Me.FEndOperatorDataGridViewTextBoxColumn.DataPropertyName = "fEndOperator"
        Me.FEndOperatorDataGridViewTextBoxColumn.HeaderText = "结束人"
        Me.FEndOperatorDataGridViewTextBoxColumn.Name = "FEndOperatorDataGridViewTextBoxColumn"
        Me.FEndOperatorDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FAutoTaskDataGridViewCheckBoxColumn
        '
        Me.FAutoTaskDataGridViewCheckBoxColumn.DataPropertyName = "fAutoTask"
        Me.FAutoTaskDataGridViewCheckBoxColumn.HeaderText = "fAutoTask"
        Me.FAutoTaskDataGridViewCheckBoxColumn.Name = "FAutoTaskDataGridViewCheckBoxColumn"
        Me.FAutoTaskDataGridViewCheckBoxColumn.ReadOnly = True
        Me.FAutoTaskDataGridViewCheckBoxColumn.Visible = False
        '
        'fContextTank
        '
        Me.fContextTank.DataPropertyName = "fContextTank"
        Me.fContextTank.HeaderText = "关联罐"
        Me.fContextTank.Name = "fContextTank"
        Me.fContextTank.ReadOnly = True
        '
        'xColumnContext
        '
        Me.xColumnContext.HeaderText = "定位关联作业"
        Me.xColumnContext.Name = "xColumnContext"
        Me.xColumnContext.ReadOnly = True
        Me.xColumnContext.Text = "定位关联作业"
        Me.xColumnContext.UseColumnTextForButtonValue = True
        '
        'FRemarkDataGridViewTextBoxColumn
        '
        Me.FRemarkDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.FRemarkDataGridViewTextBoxColumn.DataPropertyName = "fRemark"
        Me.FRemarkDataGridViewTextBoxColumn.HeaderText = "备注"
        Me.FRemarkDataGridViewTextBoxColumn.Name = "FRemarkDataGridViewTextBoxColumn"
        Me.FRemarkDataGridViewTextBoxColumn.ReadOnly = True
        '
        'fContextGID
        '
        Me.fContextGID.DataPropertyName = "fContextGID"
        Me.fContextGID.HeaderText = "fContextGID"
        Me.fContextGID.Name = "fContextGID"
        Me.fContextGID.ReadOnly = True
        Me.fContextGID.Visible = False
        '
        'xColumnFTaskType
        '
        Me.xColumnFTaskType.DataPropertyName = "fTaskType"
        Me.xColumnFTaskType.HeaderText = "fTaskType"
        Me.xColumnFTaskType.Name = "xColumnFTaskType"
        Me.xColumnFTaskType.ReadOnly = True
        Me.xColumnFTaskType.Visible = False
        '
        'UCTankTask
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xDataGridView1)
        Me.Controls.Add(Me.Bar1)
        Me.Controls.Add(Me.RibbonBar1)
        Me.Name = "UCTankTask"
        Me.Size = New System.Drawing.Size(1445, 309)
        CType(Me.xBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xDataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents xDataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents xBtnNewTask As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xRemind As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xbtnEndTask As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xBtnDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xAddFlowView As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FTankNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnfGID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnTaskTypeText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnfBeginSubGID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FProductNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FBeginTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnExpected As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FEndTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FEndFlagDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents FBeginOperatorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FEndOperatorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAutoTaskDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents fContextTank As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnContext As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents FRemarkDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fContextGID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnFTaskType As System.Windows.Forms.DataGridViewTextBoxColumn

End Class

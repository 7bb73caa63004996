<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMGaugeAccessRecordset
    Inherits DevComponents.DotNetBar.Office2007Form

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMGaugeAccessRecordset))
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xBegin = New System.Windows.Forms.DateTimePicker()
        Me.xEnd = New System.Windows.Forms.DateTimePicker()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.xCmbTank = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.xSearch = New DevComponents.DotNetBar.ButtonItem()
        Me.xPage = New DevComponents.DotNetBar.SliderItem()
        Me.RibbonClientPanel1 = New DevComponents.DotNetBar.Ribbon.RibbonClientPanel()
        Me.xDataGridView1 = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.xColumnHistoryGID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnTypeText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnTank = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fGaugeGID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnfResult = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xPropertyGrid1 = New DevComponents.DotNetBar.AdvPropertyGrid()
        Me.xColumnGID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FCommandDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnTankGID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FBeginTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FEndTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FUserDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FHandAccessDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.FRemarkDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TMGaugeAccessRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RibbonBar1.SuspendLayout()
        Me.RibbonClientPanel1.SuspendLayout()
        CType(Me.xDataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xPropertyGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TMGaugeAccessRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'RibbonBar1
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Controls.Add(Me.xBegin)
        Me.RibbonBar1.Controls.Add(Me.xEnd)
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1, Me.ItemContainer2, Me.ItemContainer3, Me.xSearch, Me.xPage})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(1278, 49)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar1.TabIndex = 0
        Me.RibbonBar1.Text = "RibbonBar1"
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        'xBegin
        Me.xBegin.Location = New System.Drawing.Point(111, 20)
        Me.xBegin.Name = "xBegin"
        Me.xBegin.Size = New System.Drawing.Size(138, 21)
        Me.xBegin.TabIndex = 1
        'xEnd
        Me.xEnd.Location = New System.Drawing.Point(254, 20)
        Me.xEnd.Name = "xEnd"
        Me.xEnd.Size = New System.Drawing.Size(138, 21)
        Me.xEnd.TabIndex = 2
        'ItemContainer1
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.xCmbTank})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'LabelItem1
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "选择罐"
        'xCmbTank
        Me.xCmbTank.Caption = "ComboBoxItem1"
        Me.xCmbTank.ComboWidth = 100
        Me.xCmbTank.DropDownHeight = 106
        Me.xCmbTank.ItemHeight = 16
        Me.xCmbTank.Name = "xCmbTank"
        'ItemContainer2
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem2, Me.ControlContainerItem1})
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'LabelItem2
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Text = "选择开始时间"
        'ControlContainerItem1
        Me.ControlContainerItem1.AllowItemResize = True
        Me.ControlContainerItem1.Control = Me.xBegin
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        Me.ControlContainerItem1.Text = "ControlContainerItem1"
        'ItemContainer3
        Me.ItemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem3, Me.ControlContainerItem2})
        Me.ItemContainer3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'LabelItem3
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.Text = "选择结束时间"
        'ControlContainerItem2
        Me.ControlContainerItem2.AllowItemResize = True
        Me.ControlContainerItem2.Control = Me.xEnd
        Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        Me.ControlContainerItem2.Text = "ControlContainerItem2"
        'xSearch
        Me.xSearch.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xSearch.Image = My.Resources.Resources.RSearch_32
        Me.xSearch.Name = "xSearch"
        Me.xSearch.SubItemsExpandWidth = 14
        Me.xSearch.Text = "查询"
        'xPage
        Me.xPage.LabelWidth = 80
        Me.xPage.Name = "xPage"
        Me.xPage.Text = "第1页 共1页"
        Me.xPage.Value = 0
        Me.xPage.Visible = False
        Me.xPage.Width = 250
        'RibbonClientPanel1
        Me.RibbonClientPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.RibbonClientPanel1.Controls.Add(Me.xDataGridView1)
        Me.RibbonClientPanel1.Controls.Add(Me.xPropertyGrid1)
        Me.RibbonClientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonClientPanel1.Location = New System.Drawing.Point(0, 49)
        Me.RibbonClientPanel1.Name = "RibbonClientPanel1"
        Me.RibbonClientPanel1.Size = New System.Drawing.Size(1278, 379)
        Me.RibbonClientPanel1.Style.Class = "RibbonClientPanel"
        Me.RibbonClientPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonClientPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonClientPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonClientPanel1.TabIndex = 1
        Me.RibbonClientPanel1.Text = "RibbonClientPanel1"
        'xDataGridView1
        Me.xDataGridView1.AllowUserToAddRows = False
        Me.xDataGridView1.AllowUserToDeleteRows = False
        Me.xDataGridView1.AllowUserToOrderColumns = True
        Me.xDataGridView1.AutoGenerateColumns = False
        Me.xDataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnGID, Me.xColumnHistoryGID, Me.xColumnType, Me.xColumnTypeText, Me.FCommandDataGridViewTextBoxColumn, Me.xColumnTankGID, Me.xColumnTank, Me.fGaugeGID, Me.FBeginTimeDataGridViewTextBoxColumn, Me.FEndTimeDataGridViewTextBoxColumn, Me.xColumnfResult, Me.FUserDataGridViewTextBoxColumn, Me.FHandAccessDataGridViewCheckBoxColumn, Me.FRemarkDataGridViewTextBoxColumn})
        Me.xDataGridView1.DataSource = Me.TMGaugeAccessRecordBindingSource
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.xDataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.xDataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridView1.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.xDataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.xDataGridView1.Name = "xDataGridView1"
        Me.xDataGridView1.ReadOnly = True
        Me.xDataGridView1.RowTemplate.Height = 23
        Me.xDataGridView1.Size = New System.Drawing.Size(973, 379)
        Me.xDataGridView1.TabIndex = 2
        'xColumnHistoryGID
        Me.xColumnHistoryGID.DataPropertyName = "fHistoryGID"
        Me.xColumnHistoryGID.HeaderText = "fHistoryGID"
        Me.xColumnHistoryGID.Name = "xColumnHistoryGID"
        Me.xColumnHistoryGID.ReadOnly = True
        Me.xColumnHistoryGID.Visible = False
        'xColumnTypeText
        Me.xColumnTypeText.HeaderText = "仪表操作类型"
        Me.xColumnTypeText.Name = "xColumnTypeText"
        Me.xColumnTypeText.ReadOnly = True
        'xColumnTank
        Me.xColumnTank.HeaderText = "罐号"
        Me.xColumnTank.Name = "xColumnTank"
        Me.xColumnTank.ReadOnly = True
        Me.xColumnTank.Width = 70
        'fGaugeGID
        Me.fGaugeGID.DataPropertyName = "fGaugeGID"
        Me.fGaugeGID.HeaderText = "fGaugeGID"
        Me.fGaugeGID.Name = "fGaugeGID"
        Me.fGaugeGID.ReadOnly = True
        Me.fGaugeGID.Visible = False
        'xColumnfResult
        Me.xColumnfResult.DataPropertyName = "fResult"
        Me.xColumnfResult.HeaderText = "结果"
        Me.xColumnfResult.Name = "xColumnfResult"
        Me.xColumnfResult.ReadOnly = True
        Me.xColumnfResult.Width = 300
        'xPropertyGrid1
        Me.xPropertyGrid1.Dock = System.Windows.Forms.DockStyle.Right
        Me.xPropertyGrid1.GridLinesColor = System.Drawing.Color.WhiteSmoke
        Me.xPropertyGrid1.Location = New System.Drawing.Point(973, 0)
        Me.xPropertyGrid1.Name = "xPropertyGrid1"
        Me.xPropertyGrid1.Size = New System.Drawing.Size(305, 379)
        Me.xPropertyGrid1.TabIndex = 1
        Me.xPropertyGrid1.Text = "AdvPropertyGrid1"
        'xColumnGID
        Me.xColumnGID.DataPropertyName = "fGID"
        Me.xColumnGID.HeaderText = "fGID"
        Me.xColumnGID.Name = "xColumnGID"
        Me.xColumnGID.ReadOnly = True
        Me.xColumnGID.Visible = False
        'xColumnType
        Me.xColumnType.DataPropertyName = "fType"
        Me.xColumnType.HeaderText = "fType"
        Me.xColumnType.Name = "xColumnType"
        Me.xColumnType.ReadOnly = True
        Me.xColumnType.Visible = False
        'FCommandDataGridViewTextBoxColumn
        Me.FCommandDataGridViewTextBoxColumn.DataPropertyName = "fCommand"
        Me.FCommandDataGridViewTextBoxColumn.HeaderText = "仪表操作命令"
        Me.FCommandDataGridViewTextBoxColumn.Name = "FCommandDataGridViewTextBoxColumn"
        Me.FCommandDataGridViewTextBoxColumn.ReadOnly = True
        Me.FCommandDataGridViewTextBoxColumn.Width = 150
        'xColumnTankGID
        Me.xColumnTankGID.DataPropertyName = "fTankGID"
        Me.xColumnTankGID.HeaderText = "fTankGID"
        Me.xColumnTankGID.Name = "xColumnTankGID"
        Me.xColumnTankGID.ReadOnly = True
        Me.xColumnTankGID.Visible = False
        'FBeginTimeDataGridViewTextBoxColumn
        Me.FBeginTimeDataGridViewTextBoxColumn.DataPropertyName = "fBeginTime"
        Me.FBeginTimeDataGridViewTextBoxColumn.HeaderText = "开始时间"
        Me.FBeginTimeDataGridViewTextBoxColumn.Name = "FBeginTimeDataGridViewTextBoxColumn"
        Me.FBeginTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FBeginTimeDataGridViewTextBoxColumn.Width = 130
        'FEndTimeDataGridViewTextBoxColumn
        Me.FEndTimeDataGridViewTextBoxColumn.DataPropertyName = "fEndTime"
        Me.FEndTimeDataGridViewTextBoxColumn.HeaderText = "结束时间"
        Me.FEndTimeDataGridViewTextBoxColumn.Name = "FEndTimeDataGridViewTextBoxColumn"
        Me.FEndTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FEndTimeDataGridViewTextBoxColumn.Width = 130
        'FUserDataGridViewTextBoxColumn
        Me.FUserDataGridViewTextBoxColumn.DataPropertyName = "fUser"
        Me.FUserDataGridViewTextBoxColumn.HeaderText = "操作员"
        Me.FUserDataGridViewTextBoxColumn.Name = "FUserDataGridViewTextBoxColumn"
        Me.FUserDataGridViewTextBoxColumn.ReadOnly = True
        Me.FUserDataGridViewTextBoxColumn.Width = 80
        'FHandAccessDataGridViewCheckBoxColumn
        Me.FHandAccessDataGridViewCheckBoxColumn.DataPropertyName = "fHandAccess"
        Me.FHandAccessDataGridViewCheckBoxColumn.HeaderText = "是否手工"
        Me.FHandAccessDataGridViewCheckBoxColumn.Name = "FHandAccessDataGridViewCheckBoxColumn"
        Me.FHandAccessDataGridViewCheckBoxColumn.ReadOnly = True
        Me.FHandAccessDataGridViewCheckBoxColumn.Width = 60
        'FRemarkDataGridViewTextBoxColumn
        Me.FRemarkDataGridViewTextBoxColumn.DataPropertyName = "fRemark"
        Me.FRemarkDataGridViewTextBoxColumn.HeaderText = "备注"
        Me.FRemarkDataGridViewTextBoxColumn.Name = "FRemarkDataGridViewTextBoxColumn"
        Me.FRemarkDataGridViewTextBoxColumn.ReadOnly = True
        Me.FRemarkDataGridViewTextBoxColumn.Visible = False
        'TMGaugeAccessRecordBindingSource
        Me.TMGaugeAccessRecordBindingSource.DataSource = GetType(TM_GaugeAccessRecordset)
        'FMGaugeAccessRecordset
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1278, 428)
        Me.Controls.Add(Me.RibbonClientPanel1)
        Me.Controls.Add(Me.RibbonBar1)
        Me.DoubleBuffered = False
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FMGaugeAccessRecordset"
        Me.Text = "仪表操作记录查询"
        Me.RibbonBar1.ResumeLayout(False)
        Me.RibbonClientPanel1.ResumeLayout(False)
        CType(Me.xDataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xPropertyGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TMGaugeAccessRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xBegin As System.Windows.Forms.DateTimePicker
    Friend WithEvents xEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xCmbTank As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem3 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ControlContainerItem2 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents xSearch As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonClientPanel1 As DevComponents.DotNetBar.Ribbon.RibbonClientPanel
    Friend WithEvents EDataTankHistoryDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TMGaugeAccessRecordBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents xPage As DevComponents.DotNetBar.SliderItem
    Friend WithEvents xDataGridView1 As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents xColumnGID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnHistoryGID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnTypeText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FCommandDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnTankGID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnTank As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fGaugeGID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FBeginTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FEndTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnfResult As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FUserDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FHandAccessDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents FRemarkDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xPropertyGrid1 As DevComponents.DotNetBar.AdvPropertyGrid
End Class

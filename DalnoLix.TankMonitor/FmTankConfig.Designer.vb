<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmTankConfig
    Inherits DevComponents.DotNetBar.OfficeForm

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
        Me.xGridvList = New System.Windows.Forms.DataGridView
        Me.xColumnfTankIndex = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.xColumnTankName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fTankTypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fTankTypeTextColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FMaterialDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.xColumnfEmptyVolume = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fStatusTextColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fStatusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BaseTankBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem
        Me.xcmbGroup = New DevComponents.DotNetBar.ComboBoxItem
        Me.xButtonAdd = New DevComponents.DotNetBar.ButtonItem
        Me.xAddCopy = New DevComponents.DotNetBar.ButtonItem
        Me.xBtnUpdate = New DevComponents.DotNetBar.ButtonItem
        Me.xButtonDelete = New DevComponents.DotNetBar.ButtonItem
        Me.xBtnVolumeTable = New DevComponents.DotNetBar.ButtonItem
        Me.xShellTem = New DevComponents.DotNetBar.ButtonItem
        Me.xCreateGauge = New DevComponents.DotNetBar.ButtonItem
        Me.xRangAndOvertimeConfig = New DevComponents.DotNetBar.ButtonItem
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx
        Me.xBackgroundWorkerCopyTank = New System.ComponentModel.BackgroundWorker
        CType(Me.xGridvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BaseTankBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'xGridvList
        '
        Me.xGridvList.AllowUserToAddRows = False
        Me.xGridvList.AllowUserToDeleteRows = False
        Me.xGridvList.AutoGenerateColumns = False
        Me.xGridvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xGridvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnfTankIndex, Me.xColumnTankName, Me.DataGridViewTextBoxColumn20, Me.fTankTypeColumn, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.fTankTypeTextColumn, Me.FMaterialDataGridViewTextBoxColumn, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.xColumnfEmptyVolume, Me.fStatusTextColumn, Me.fStatusColumn, Me.DataGridViewTextBoxColumn34, Me.DataGridViewTextBoxColumn35, Me.DataGridViewTextBoxColumn36, Me.DataGridViewTextBoxColumn37, Me.DataGridViewTextBoxColumn38})
        Me.xGridvList.DataSource = Me.BaseTankBindingSource
        Me.xGridvList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xGridvList.Location = New System.Drawing.Point(0, 0)
        Me.xGridvList.Name = "xGridvList"
        Me.xGridvList.ReadOnly = True
        Me.xGridvList.RowTemplate.Height = 23
        Me.xGridvList.Size = New System.Drawing.Size(1008, 585)
        Me.xGridvList.TabIndex = 2
        '
        'xColumnfTankIndex
        '
        Me.xColumnfTankIndex.DataPropertyName = "fTankIndex"
        Me.xColumnfTankIndex.HeaderText = "显示顺序"
        Me.xColumnfTankIndex.Name = "xColumnfTankIndex"
        Me.xColumnfTankIndex.ReadOnly = True
        '
        'xColumnTankName
        '
        Me.xColumnTankName.DataPropertyName = "fTankName"
        Me.xColumnTankName.HeaderText = "罐名"
        Me.xColumnTankName.Name = "xColumnTankName"
        Me.xColumnTankName.ReadOnly = True
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "fGID"
        Me.DataGridViewTextBoxColumn20.HeaderText = "fGID"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Visible = False
        '
        'fTankTypeColumn
        '
        Me.fTankTypeColumn.DataPropertyName = "fTankType"
        Me.fTankTypeColumn.HeaderText = "fTankType"
        Me.fTankTypeColumn.Name = "fTankTypeColumn"
        Me.fTankTypeColumn.ReadOnly = True
        Me.fTankTypeColumn.Visible = False
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "fWarehouse"
        Me.DataGridViewTextBoxColumn23.HeaderText = "所属库区"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.Visible = False
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "fGroup"
        Me.DataGridViewTextBoxColumn24.HeaderText = "组别"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        '
        'fTankTypeTextColumn
        '
        Me.fTankTypeTextColumn.HeaderText = "罐类型"
        Me.fTankTypeTextColumn.Name = "fTankTypeTextColumn"
        Me.fTankTypeTextColumn.ReadOnly = True
        '
        'FMaterialDataGridViewTextBoxColumn
        '
        Me.FMaterialDataGridViewTextBoxColumn.DataPropertyName = "fMaterial"
        Me.FMaterialDataGridViewTextBoxColumn.HeaderText = "材质"
        Me.FMaterialDataGridViewTextBoxColumn.Name = "FMaterialDataGridViewTextBoxColumn"
        Me.FMaterialDataGridViewTextBoxColumn.ReadOnly = True
        Me.FMaterialDataGridViewTextBoxColumn.Visible = False
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "fHeight"
        Me.DataGridViewTextBoxColumn25.HeaderText = "标定高度mm"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.DataPropertyName = "fMaxSafeHeight"
        Me.DataGridViewTextBoxColumn26.HeaderText = "最大安全高度mm"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        Me.DataGridViewTextBoxColumn26.Width = 120
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.DataPropertyName = "fMinSafeHeight"
        Me.DataGridViewTextBoxColumn27.HeaderText = "最小安全高度mm"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.Width = 120
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.DataPropertyName = "fVolume"
        Me.DataGridViewTextBoxColumn28.HeaderText = "标定容量m3"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.DataPropertyName = "fMaxSafeVolume"
        Me.DataGridViewTextBoxColumn29.HeaderText = "最大安全容量m3"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        Me.DataGridViewTextBoxColumn29.Width = 120
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.DataPropertyName = "fMinSafeVolume"
        Me.DataGridViewTextBoxColumn30.HeaderText = "最小安全容量m3"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        Me.DataGridViewTextBoxColumn30.Width = 120
        '
        'xColumnfEmptyVolume
        '
        Me.xColumnfEmptyVolume.DataPropertyName = "fEmptyVolume"
        Me.xColumnfEmptyVolume.HeaderText = "罐死量"
        Me.xColumnfEmptyVolume.Name = "xColumnfEmptyVolume"
        Me.xColumnfEmptyVolume.ReadOnly = True
        '
        'fStatusTextColumn
        '
        Me.fStatusTextColumn.HeaderText = "状态"
        Me.fStatusTextColumn.Name = "fStatusTextColumn"
        Me.fStatusTextColumn.ReadOnly = True
        '
        'fStatusColumn
        '
        Me.fStatusColumn.DataPropertyName = "fStatus"
        Me.fStatusColumn.HeaderText = "fStatus"
        Me.fStatusColumn.Name = "fStatusColumn"
        Me.fStatusColumn.ReadOnly = True
        Me.fStatusColumn.Visible = False
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.DataPropertyName = "fRemark"
        Me.DataGridViewTextBoxColumn34.HeaderText = "备注"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.DataPropertyName = "fCreator"
        Me.DataGridViewTextBoxColumn35.HeaderText = "fCreator"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.ReadOnly = True
        Me.DataGridViewTextBoxColumn35.Visible = False
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.DataPropertyName = "fCreateTime"
        Me.DataGridViewTextBoxColumn36.HeaderText = "fCreateTime"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.ReadOnly = True
        Me.DataGridViewTextBoxColumn36.Visible = False
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.DataPropertyName = "fUpdator"
        Me.DataGridViewTextBoxColumn37.HeaderText = "fUpdator"
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.ReadOnly = True
        Me.DataGridViewTextBoxColumn37.Visible = False
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.DataPropertyName = "fUpdateTime"
        Me.DataGridViewTextBoxColumn38.HeaderText = "fUpdateTime"
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.ReadOnly = True
        Me.DataGridViewTextBoxColumn38.Visible = False
        '
        'BaseTankBindingSource
        '
        Me.BaseTankBindingSource.DataSource = GetType(DalnoLix.Entity.Config_Tank)
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1, Me.xButtonAdd, Me.xAddCopy, Me.xBtnUpdate, Me.xButtonDelete, Me.xBtnVolumeTable, Me.xShellTem, Me.xCreateGauge, Me.xRangAndOvertimeConfig})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(1008, 47)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonBar1.TabIndex = 3
        Me.RibbonBar1.Text = "RibbonBar1"
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.xcmbGroup})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "请选择罐组"
        '
        'xcmbGroup
        '
        Me.xcmbGroup.ComboWidth = 120
        Me.xcmbGroup.DropDownHeight = 106
        Me.xcmbGroup.ItemHeight = 16
        Me.xcmbGroup.Name = "xcmbGroup"
        Me.xcmbGroup.Text = "ComboBoxItem1"
        '
        'xButtonAdd
        '
        Me.xButtonAdd.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xButtonAdd.Name = "xButtonAdd"
        Me.xButtonAdd.SubItemsExpandWidth = 14
        Me.xButtonAdd.Symbol = ChrW(&HF055)
        Me.xButtonAdd.Tag = "DalnoLix.Main.Config.TanksManage.Add"
        Me.xButtonAdd.Text = "新增"
        '
        'xAddCopy
        '
        Me.xAddCopy.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xAddCopy.Name = "xAddCopy"
        Me.xAddCopy.SubItemsExpandWidth = 14
        Me.xAddCopy.Symbol = ChrW(&HF085)
        Me.xAddCopy.Text = "复制新罐"
        '
        'xBtnUpdate
        '
        Me.xBtnUpdate.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xBtnUpdate.Name = "xBtnUpdate"
        Me.xBtnUpdate.SubItemsExpandWidth = 14
        Me.xBtnUpdate.Symbol = ChrW(&HF058)
        Me.xBtnUpdate.Tag = "DalnoLix.Main.Config.TanksManage.Update"
        Me.xBtnUpdate.Text = "修改"
        '
        'xButtonDelete
        '
        Me.xButtonDelete.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xButtonDelete.Name = "xButtonDelete"
        Me.xButtonDelete.SubItemsExpandWidth = 14
        Me.xButtonDelete.Symbol = ChrW(&HF056)
        Me.xButtonDelete.Tag = "DalnoLix.Main.Config.TanksManage.Delete"
        Me.xButtonDelete.Text = "删除"
        '
        'xBtnVolumeTable
        '
        Me.xBtnVolumeTable.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xBtnVolumeTable.Name = "xBtnVolumeTable"
        Me.xBtnVolumeTable.SubItemsExpandWidth = 14
        Me.xBtnVolumeTable.Symbol = ChrW(&HF00B)
        Me.xBtnVolumeTable.Tag = "DalnoLix.Main.Config.TanksManage.VolumeTable"
        Me.xBtnVolumeTable.Text = "罐容表配置"
        '
        'xShellTem
        '
        Me.xShellTem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xShellTem.Description = "当仪表类型为表皮温度时，此按钮可用"
        Me.xShellTem.Name = "xShellTem"
        Me.xShellTem.SubItemsExpandWidth = 14
        Me.xShellTem.Symbol = ChrW(&HF00A)
        Me.xShellTem.Text = "表皮温度点配置"
        Me.xShellTem.Visible = False
        '
        'xCreateGauge
        '
        Me.xCreateGauge.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xCreateGauge.Name = "xCreateGauge"
        Me.xCreateGauge.SubItemsExpandWidth = 14
        Me.xCreateGauge.Symbol = ChrW(&HF0D0)
        Me.xCreateGauge.Text = "创建仪表"
        Me.xCreateGauge.Visible = False
        '
        'xRangAndOvertimeConfig
        '
        Me.xRangAndOvertimeConfig.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xRangAndOvertimeConfig.Name = "xRangAndOvertimeConfig"
        Me.xRangAndOvertimeConfig.SubItemsExpandWidth = 14
        Me.xRangAndOvertimeConfig.Symbol = ChrW(&HF0E4)
        Me.xRangAndOvertimeConfig.Text = "有效值范围和超时设定"
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.xGridvList)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 47)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(1008, 585)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 4
        Me.PanelEx1.Text = "PanelEx1"
        '
        'xBackgroundWorkerCopyTank
        '
        Me.xBackgroundWorkerCopyTank.WorkerReportsProgress = True
        '
        'FmTankConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 632)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.RibbonBar1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.MinimizeBox = False
        Me.Name = "FmTankConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "储罐基础数据"
        CType(Me.xGridvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BaseTankBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FGIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FTankNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FTankTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FWarehouseDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FGroupDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FHeightDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FMaxSafeHeightDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FMinSafeHeightDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FVolumeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FMaxSafeVolumeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FMinSafeVolumeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FProductNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FShowNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FStatusDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FRemarkDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FCreatorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FCreateTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FUpdatorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FUpdateTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BaseTankBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents xGridvList As System.Windows.Forms.DataGridView
    Friend WithEvents xColumnfTankIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnTankName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fTankTypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fTankTypeTextColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FMaterialDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnfEmptyVolume As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fStatusTextColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fStatusColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xcmbGroup As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents xButtonAdd As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xAddCopy As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xBtnUpdate As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xButtonDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xBtnVolumeTable As DevComponents.DotNetBar.ButtonItem
    Protected Friend WithEvents xCreateGauge As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xRangAndOvertimeConfig As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xShellTem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xBackgroundWorkerCopyTank As System.ComponentModel.BackgroundWorker
End Class

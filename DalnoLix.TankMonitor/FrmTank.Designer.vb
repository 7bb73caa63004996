<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTank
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer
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
        Me.xBSTank = New System.Windows.Forms.BindingSource(Me.components)
        Me.xDsTank = New DalnoLix.DsTank
        Me.xToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.xcmbGroup = New System.Windows.Forms.ToolStripComboBox
        Me.xButtonAdd = New System.Windows.Forms.ToolStripButton
        Me.xAddCopy = New System.Windows.Forms.ToolStripButton
        Me.xBtnUpdate = New System.Windows.Forms.ToolStripButton
        Me.xButtonDelete = New System.Windows.Forms.ToolStripButton
        Me.xBtnVolumeTable = New System.Windows.Forms.ToolStripButton
        Me.xButtonConfig = New System.Windows.Forms.ToolStripButton
        Me.xBase_TankTableAdapter = New DalnoLix.DsTankTableAdapters.Base_TankTableAdapter
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        CType(Me.xGridvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBSTank, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xDsTank, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.xGridvList)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(833, 414)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(833, 439)
        Me.ToolStripContainer1.TabIndex = 0
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.xToolStrip1)
        '
        'xGridvList
        '
        Me.xGridvList.AllowUserToAddRows = False
        Me.xGridvList.AllowUserToDeleteRows = False
        Me.xGridvList.AutoGenerateColumns = False
        Me.xGridvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xGridvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnfTankIndex, Me.xColumnTankName, Me.DataGridViewTextBoxColumn20, Me.fTankTypeColumn, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.fTankTypeTextColumn, Me.FMaterialDataGridViewTextBoxColumn, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.xColumnfEmptyVolume, Me.fStatusTextColumn, Me.fStatusColumn, Me.DataGridViewTextBoxColumn34, Me.DataGridViewTextBoxColumn35, Me.DataGridViewTextBoxColumn36, Me.DataGridViewTextBoxColumn37, Me.DataGridViewTextBoxColumn38})
        Me.xGridvList.DataSource = Me.xBSTank
        Me.xGridvList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xGridvList.Location = New System.Drawing.Point(0, 0)
        Me.xGridvList.Name = "xGridvList"
        Me.xGridvList.ReadOnly = True
        Me.xGridvList.RowTemplate.Height = 23
        Me.xGridvList.Size = New System.Drawing.Size(833, 414)
        Me.xGridvList.TabIndex = 0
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
        'xBSTank
        '
        Me.xBSTank.DataMember = "Base_Tank"
        Me.xBSTank.DataSource = Me.xDsTank
        '
        'xDsTank
        '
        Me.xDsTank.DataSetName = "DsBaseTank"
        Me.xDsTank.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'xToolStrip1
        '
        Me.xToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.xToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.xcmbGroup, Me.xButtonAdd, Me.xAddCopy, Me.xBtnUpdate, Me.xButtonDelete, Me.xBtnVolumeTable, Me.xButtonConfig})
        Me.xToolStrip1.Location = New System.Drawing.Point(3, 0)
        Me.xToolStrip1.Name = "xToolStrip1"
        Me.xToolStrip1.Size = New System.Drawing.Size(487, 25)
        Me.xToolStrip1.TabIndex = 0
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripLabel2.Text = "罐组"
        '
        'xcmbGroup
        '
        Me.xcmbGroup.Name = "xcmbGroup"
        Me.xcmbGroup.Size = New System.Drawing.Size(121, 25)
        '
        'xButtonAdd
        '
        Me.xButtonAdd.Image = My.Resources.Resources.ImgAdd
        Me.xButtonAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xButtonAdd.Name = "xButtonAdd"
        Me.xButtonAdd.Size = New System.Drawing.Size(52, 22)
        Me.xButtonAdd.Tag = "DalnoLix.Main.Config.TanksManage.Add"
        Me.xButtonAdd.Text = "新增"
        '
        'xAddCopy
        '
        Me.xAddCopy.Image = My.Resources.Resources.ImgCopyAdd
        Me.xAddCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xAddCopy.Name = "xAddCopy"
        Me.xAddCopy.Size = New System.Drawing.Size(76, 22)
        Me.xAddCopy.Text = "复制新罐"
        '
        'xBtnUpdate
        '
        Me.xBtnUpdate.Image = My.Resources.Resources.ImgModify
        Me.xBtnUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xBtnUpdate.Name = "xBtnUpdate"
        Me.xBtnUpdate.Size = New System.Drawing.Size(52, 22)
        Me.xBtnUpdate.Tag = "DalnoLix.Main.Config.TanksManage.Update"
        Me.xBtnUpdate.Text = "修改"
        '
        'xButtonDelete
        '
        Me.xButtonDelete.Image = My.Resources.Resources.ImgDelete
        Me.xButtonDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xButtonDelete.Name = "xButtonDelete"
        Me.xButtonDelete.Size = New System.Drawing.Size(52, 22)
        Me.xButtonDelete.Tag = "DalnoLix.Main.Config.TanksManage.Delete"
        Me.xButtonDelete.Text = "删除"
        '
        'xBtnVolumeTable
        '
        Me.xBtnVolumeTable.Image = My.Resources.Resources.rImgTankVolume
        Me.xBtnVolumeTable.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xBtnVolumeTable.Name = "xBtnVolumeTable"
        Me.xBtnVolumeTable.Size = New System.Drawing.Size(88, 22)
        Me.xBtnVolumeTable.Tag = "DalnoLix.Main.Config.TanksManage.VolumeTable"
        Me.xBtnVolumeTable.Text = "罐容表配置"
        '
        'xButtonConfig
        '
        Me.xButtonConfig.Image = My.Resources.Resources.rImgParameter
        Me.xButtonConfig.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xButtonConfig.Name = "xButtonConfig"
        Me.xButtonConfig.Size = New System.Drawing.Size(100, 26)
        Me.xButtonConfig.Tag = "DalnoLix.Main.Config.TanksManage.Para"
        Me.xButtonConfig.Text = "更多参数设置"
        Me.xButtonConfig.Visible = False
        '
        'xBase_TankTableAdapter
        '
        Me.xBase_TankTableAdapter.ClearBeforeFill = True
        '
        'FrmTank
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(833, 439)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Name = "FrmTank"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "油罐基础数据"
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        CType(Me.xGridvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBSTank, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xDsTank, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xToolStrip1.ResumeLayout(False)
        Me.xToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents xToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents xcmbGroup As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents xButtonAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents xBtnUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents xButtonDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents xGridvList As System.Windows.Forms.DataGridView
    Friend WithEvents xBSTank As System.Windows.Forms.BindingSource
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
    Friend WithEvents xDsTank As DalnoLix.DsTank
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
    Friend WithEvents xBase_TankTableAdapter As DalnoLix.DsTankTableAdapters.Base_TankTableAdapter
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xBtnVolumeTable As System.Windows.Forms.ToolStripButton
    Friend WithEvents xButtonConfig As System.Windows.Forms.ToolStripButton
    Friend WithEvents xAddCopy As System.Windows.Forms.ToolStripButton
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

End Class

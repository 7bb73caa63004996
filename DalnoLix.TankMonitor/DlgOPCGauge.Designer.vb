<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgOPCGauge
    Inherits MaxFormBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgOPCGauge))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xSave = New DevComponents.DotNetBar.ButtonItem()
        Me.xDeleItem = New DevComponents.DotNetBar.ButtonItem()
        Me.xClose = New DevComponents.DotNetBar.ButtonItem()
        Me.xAutoPressureToDensity = New DevComponents.DotNetBar.CheckBoxItem()
        Me.xConfig = New DevComponents.DotNetBar.ButtonItem()
        Me.xSaveAsDefault = New DevComponents.DotNetBar.ButtonItem()
        Me.xSaveAsDefaultLTD = New DevComponents.DotNetBar.ButtonItem()
        Me.xLoadFromDefault = New DevComponents.DotNetBar.ButtonItem()
        Me.xMoreOption = New DevComponents.DotNetBar.ButtonItem()
        Me.xP2AsAirPressure = New DevComponents.DotNetBar.CheckBoxItem()
        Me.xDataGridView = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.xColumnObjGID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnDataField = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xColumnOpcItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnUnitAdjust = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.xColumnMin = New DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn()
        Me.xColumnMax = New DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn()
        Me.xColumnRemark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        '
        '
        '
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        resources.ApplyResources(Me.RibbonBar1, "RibbonBar1")
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xSave, Me.xDeleItem, Me.xClose, Me.xAutoPressureToDensity, Me.xConfig, Me.xSaveAsDefault, Me.xLoadFromDefault, Me.xMoreOption})
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        '
        '
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'xSave
        '
        Me.xSave.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xSave.Image = My.Resources.Resources.rSave_32_2
        Me.xSave.Name = "xSave"
        Me.xSave.SubItemsExpandWidth = 14
        resources.ApplyResources(Me.xSave, "xSave")
        '
        'xDeleItem
        '
        Me.xDeleItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xDeleItem.Image = My.Resources.Resources.rImgDele_32_32_0
        Me.xDeleItem.Name = "xDeleItem"
        Me.xDeleItem.SubItemsExpandWidth = 14
        resources.ApplyResources(Me.xDeleItem, "xDeleItem")
        '
        'xClose
        '
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.Image = My.Resources.Resources.rImgExit32_32
        Me.xClose.Name = "xClose"
        Me.xClose.SubItemsExpandWidth = 14
        resources.ApplyResources(Me.xClose, "xClose")
        '
        'xAutoPressureToDensity
        '
        Me.xAutoPressureToDensity.BeginGroup = True
        Me.xAutoPressureToDensity.Name = "xAutoPressureToDensity"
        resources.ApplyResources(Me.xAutoPressureToDensity, "xAutoPressureToDensity")
        '
        'xConfig
        '
        Me.xConfig.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xConfig.Enabled = False
        Me.xConfig.Name = "xConfig"
        Me.xConfig.SubItemsExpandWidth = 14
        resources.ApplyResources(Me.xConfig, "xConfig")
        '
        'xSaveAsDefault
        '
        Me.xSaveAsDefault.AutoExpandOnClick = True
        Me.xSaveAsDefault.BeginGroup = True
        Me.xSaveAsDefault.Name = "xSaveAsDefault"
        Me.xSaveAsDefault.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xSaveAsDefaultLTD})
        Me.xSaveAsDefault.SubItemsExpandWidth = 14
        resources.ApplyResources(Me.xSaveAsDefault, "xSaveAsDefault")
        Me.xSaveAsDefault.Visible = False
        '
        'xSaveAsDefaultLTD
        '
        Me.xSaveAsDefaultLTD.Name = "xSaveAsDefaultLTD"
        resources.ApplyResources(Me.xSaveAsDefaultLTD, "xSaveAsDefaultLTD")
        '
        'xLoadFromDefault
        '
        Me.xLoadFromDefault.AutoExpandOnClick = True
        Me.xLoadFromDefault.Name = "xLoadFromDefault"
        Me.xLoadFromDefault.SubItemsExpandWidth = 14
        resources.ApplyResources(Me.xLoadFromDefault, "xLoadFromDefault")
        Me.xLoadFromDefault.Visible = False
        '
        'xMoreOption
        '
        Me.xMoreOption.AutoExpandOnClick = True
        Me.xMoreOption.Name = "xMoreOption"
        Me.xMoreOption.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xP2AsAirPressure})
        Me.xMoreOption.SubItemsExpandWidth = 14
        resources.ApplyResources(Me.xMoreOption, "xMoreOption")
        Me.xMoreOption.Visible = False
        '
        'xP2AsAirPressure
        '
        Me.xP2AsAirPressure.Name = "xP2AsAirPressure"
        resources.ApplyResources(Me.xP2AsAirPressure, "xP2AsAirPressure")
        '
        'xDataGridView
        '
        Me.xDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnObjGID, Me.xColumnDataField, Me.xColumnOpcItem, Me.xColumnUnitAdjust, Me.xColumnMin, Me.xColumnMax, Me.xColumnRemark})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.xDataGridView.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.xDataGridView, "xDataGridView")
        Me.xDataGridView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.xDataGridView.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.xDataGridView.Name = "xDataGridView"
        Me.xDataGridView.RowTemplate.Height = 23
        Me.xDataGridView.VirtualMode = True
        '
        'xColumnObjGID
        '
        Me.xColumnObjGID.DataPropertyName = "mObjGID"
        resources.ApplyResources(Me.xColumnObjGID, "xColumnObjGID")
        Me.xColumnObjGID.Name = "xColumnObjGID"
        '
        'xColumnDataField
        '
        Me.xColumnDataField.DataPropertyName = "mDataField"
        Me.xColumnDataField.FillWeight = 200.0!
        resources.ApplyResources(Me.xColumnDataField, "xColumnDataField")
        Me.xColumnDataField.Name = "xColumnDataField"
        '
        'xColumnOpcItem
        '
        resources.ApplyResources(Me.xColumnOpcItem, "xColumnOpcItem")
        Me.xColumnOpcItem.Name = "xColumnOpcItem"
        '
        'xColumnUnitAdjust
        '
        Me.xColumnUnitAdjust.DataPropertyName = "mUnitAdjust"
        resources.ApplyResources(Me.xColumnUnitAdjust, "xColumnUnitAdjust")
        Me.xColumnUnitAdjust.Name = "xColumnUnitAdjust"
        Me.xColumnUnitAdjust.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xColumnUnitAdjust.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'xColumnMin
        '
        '
        '
        '
        Me.xColumnMin.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.xColumnMin.BackgroundStyle.Class = "DataGridViewNumericBorder"
        Me.xColumnMin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xColumnMin.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        Me.xColumnMin.DataPropertyName = "fMin"
        resources.ApplyResources(Me.xColumnMin, "xColumnMin")
        Me.xColumnMin.Increment = 1.0R
        Me.xColumnMin.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.xColumnMin.Name = "xColumnMin"
        '
        'xColumnMax
        '
        '
        '
        '
        Me.xColumnMax.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.xColumnMax.BackgroundStyle.Class = "DataGridViewNumericBorder"
        Me.xColumnMax.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xColumnMax.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        Me.xColumnMax.DataPropertyName = "fMax"
        resources.ApplyResources(Me.xColumnMax, "xColumnMax")
        Me.xColumnMax.Increment = 1.0R
        Me.xColumnMax.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.xColumnMax.Name = "xColumnMax"
        '
        'xColumnRemark
        '
        Me.xColumnRemark.DataPropertyName = "mRemark"
        resources.ApplyResources(Me.xColumnRemark, "xColumnRemark")
        Me.xColumnRemark.Name = "xColumnRemark"
        '
        'DlgOPCGauge
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xDataGridView)
        Me.Controls.Add(Me.RibbonBar1)
        Me.DoubleBuffered = True
        Me.MinimizeBox = False
        Me.Name = "DlgOPCGauge"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopMost = True
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xSave As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xDeleItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xAutoPressureToDensity As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents xConfig As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xSaveAsDefault As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xSaveAsDefaultLTD As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xLoadFromDefault As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xMoreOption As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xP2AsAirPressure As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents xDataGridView As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents xColumnObjGID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnDataField As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xColumnOpcItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnUnitAdjust As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents xColumnMin As DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn
    Friend WithEvents xColumnMax As DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn
    Friend WithEvents xColumnRemark As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

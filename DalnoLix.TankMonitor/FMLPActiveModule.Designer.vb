<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMLPActiveModule 
    Inherits DalnoLix.MaxFormBase

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMLPActiveModule))
        Me.xDataGridView = New DevComponents.DotNetBar.Controls.DataGridViewX
        Me.Bar1 = New DevComponents.DotNetBar.Bar
        Me.xHelp = New DevComponents.DotNetBar.LabelItem
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem
        Me.xLPAvg = New DevComponents.DotNetBar.LabelItem
        Me.xRibbonBarTop = New DevComponents.DotNetBar.RibbonBar
        Me.xTankTree = New DevComponents.DotNetBar.Controls.ComboTree
        Me.xItemContainerTank = New DevComponents.DotNetBar.ItemContainer
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem
        Me.xItemContainerGauge = New DevComponents.DotNetBar.ItemContainer
        Me.xGaugeList = New DevComponents.DotNetBar.ComboBoxItem
        Me.xAdd = New DevComponents.DotNetBar.ButtonItem
        Me.xDeleItem = New DevComponents.DotNetBar.ButtonItem
        Me.xSave = New DevComponents.DotNetBar.ButtonItem
        Me.xClose = New DevComponents.DotNetBar.ButtonItem
        Me.xColumnLevel = New DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn
        Me.xColumnLP = New DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn
        Me.xColumnRemark = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xRibbonBarTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'xDataGridView
        '
        Me.xDataGridView.AllowUserToDeleteRows = False
        Me.xDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnLevel, Me.xColumnLP, Me.xColumnRemark})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.xDataGridView.DefaultCellStyle = DataGridViewCellStyle8
        Me.xDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.xDataGridView.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.xDataGridView.Location = New System.Drawing.Point(0, 48)
        Me.xDataGridView.Name = "xDataGridView"
        Me.xDataGridView.RowTemplate.Height = 23
        Me.xDataGridView.Size = New System.Drawing.Size(647, 476)
        Me.xDataGridView.TabIndex = 4
        Me.xDataGridView.VirtualMode = True
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xHelp, Me.LabelItem1, Me.xLPAvg})
        Me.Bar1.Location = New System.Drawing.Point(0, 524)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(647, 24)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.Bar1.TabIndex = 5
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'xHelp
        '
        Me.xHelp.Name = "xHelp"
        Me.xHelp.Text = "   "
        '
        'LabelItem1
        '
        Me.LabelItem1.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "平均LP值:"
        '
        'xLPAvg
        '
        Me.xLPAvg.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xLPAvg.Name = "xLPAvg"
        Me.xLPAvg.Text = "------"
        '
        'xRibbonBarTop
        '
        Me.xRibbonBarTop.AutoOverflowEnabled = True
        Me.xRibbonBarTop.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarTop.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarTop.ContainerControlProcessDialogKey = True
        Me.xRibbonBarTop.Controls.Add(Me.xTankTree)
        Me.xRibbonBarTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.xRibbonBarTop.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xItemContainerTank, Me.xItemContainerGauge, Me.xAdd, Me.xDeleItem, Me.xSave, Me.xClose})
        Me.xRibbonBarTop.Location = New System.Drawing.Point(0, 0)
        Me.xRibbonBarTop.Name = "xRibbonBarTop"
        Me.xRibbonBarTop.Size = New System.Drawing.Size(647, 48)
        Me.xRibbonBarTop.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xRibbonBarTop.TabIndex = 3
        Me.xRibbonBarTop.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarTop.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarTop.TitleVisible = False
        '
        'xTankTree
        '
        Me.xTankTree.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.xTankTree.BackgroundStyle.Class = "TextBoxBorder"
        Me.xTankTree.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.xTankTree.ButtonDropDown.Visible = True
        Me.xTankTree.Location = New System.Drawing.Point(6, 20)
        Me.xTankTree.Name = "xTankTree"
        Me.xTankTree.Size = New System.Drawing.Size(138, 22)
        Me.xTankTree.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.xTankTree.TabIndex = 6
        '
        'xItemContainerTank
        '
        '
        '
        '
        Me.xItemContainerTank.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemContainerTank.Name = "xItemContainerTank"
        Me.xItemContainerTank.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem2})
        '
        '
        '
        Me.xItemContainerTank.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemContainerTank.TitleText = "罐"
        '
        'ControlContainerItem2
        '
        Me.ControlContainerItem2.AllowItemResize = True
        Me.ControlContainerItem2.Control = Me.xTankTree
        Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        Me.ControlContainerItem2.Text = "ControlContainerItem2"
        '
        'xItemContainerGauge
        '
        '
        '
        '
        Me.xItemContainerGauge.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemContainerGauge.Name = "xItemContainerGauge"
        Me.xItemContainerGauge.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xGaugeList})
        '
        '
        '
        Me.xItemContainerGauge.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xItemContainerGauge.TitleText = "仪表"
        Me.xItemContainerGauge.Visible = False
        '
        'xGaugeList
        '
        Me.xGaugeList.ComboWidth = 100
        Me.xGaugeList.DropDownHeight = 106
        Me.xGaugeList.ItemHeight = 16
        Me.xGaugeList.Name = "xGaugeList"
        Me.xGaugeList.Text = "ComboBoxItem1"
        '
        'xAdd
        '
        Me.xAdd.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xAdd.Name = "xAdd"
        Me.xAdd.SubItemsExpandWidth = 14
        Me.xAdd.Symbol = ChrW(61525)
        Me.xAdd.Text = "添加项(&A)"
        '
        'xDeleItem
        '
        Me.xDeleItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xDeleItem.Enabled = False
        Me.xDeleItem.Name = "xDeleItem"
        Me.xDeleItem.SubItemsExpandWidth = 14
        Me.xDeleItem.Symbol = ChrW(61526)
        Me.xDeleItem.Text = "删除项(&D)"
        '
        'xSave
        '
        Me.xSave.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xSave.Enabled = False
        Me.xSave.Name = "xSave"
        Me.xSave.SubItemsExpandWidth = 14
        Me.xSave.Symbol = ChrW(61639)
        Me.xSave.Text = "保存(&S)"
        '
        'xClose
        '
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.Name = "xClose"
        Me.xClose.SubItemsExpandWidth = 14
        Me.xClose.Symbol = ChrW(61453)
        Me.xClose.Text = "关闭(&C)"
        '
        'xColumnLevel
        '
        Me.xColumnLevel.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnLevel.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.xColumnLevel.BackgroundStyle.Class = "DataGridViewNumericBorder"
        Me.xColumnLevel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xColumnLevel.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        Me.xColumnLevel.DisplayFormat = "F0"
        Me.xColumnLevel.FillWeight = 30.0!
        Me.xColumnLevel.HeaderText = "液位(mm)"
        Me.xColumnLevel.Increment = 1
        Me.xColumnLevel.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.xColumnLevel.MaxValue = 99999
        Me.xColumnLevel.MinValue = 0
        Me.xColumnLevel.Name = "xColumnLevel"
        '
        'xColumnLP
        '
        Me.xColumnLP.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnLP.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.xColumnLP.BackgroundStyle.Class = "DataGridViewNumericBorder"
        Me.xColumnLP.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xColumnLP.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        Me.xColumnLP.DisplayFormat = "F4"
        Me.xColumnLP.FillWeight = 30.0!
        Me.xColumnLP.HeaderText = "LP值"
        Me.xColumnLP.Increment = 1
        Me.xColumnLP.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.xColumnLP.MaxValue = 10
        Me.xColumnLP.MinValue = 0
        Me.xColumnLP.Name = "xColumnLP"
        '
        'xColumnRemark
        '
        Me.xColumnRemark.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnRemark.FillWeight = 40.0!
        Me.xColumnRemark.HeaderText = "备注"
        Me.xColumnRemark.Name = "xColumnRemark"
        '
        'FMLPActiveModule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(647, 548)
        Me.Controls.Add(Me.xDataGridView)
        Me.Controls.Add(Me.Bar1)
        Me.Controls.Add(Me.xRibbonBarTop)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FMLPActiveModule"
        Me.ShowIcon = False
        Me.Text = "LP动态模型"
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xRibbonBarTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xDataGridView As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents xHelp As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xRibbonBarTop As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xAdd As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xDeleItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xItemContainerTank As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ControlContainerItem2 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents xTankTree As DevComponents.DotNetBar.Controls.ComboTree
    Friend WithEvents xItemContainerGauge As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xGaugeList As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents xSave As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xLPAvg As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xColumnLevel As DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn
    Friend WithEvents xColumnLP As DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn
    Friend WithEvents xColumnRemark As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGoodsBase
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
        Me.xDataGridView = New System.Windows.Forms.DataGridView()
        Me.xBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.xClassLab = New System.Windows.Forms.ToolStripLabel()
        Me.xClass = New System.Windows.Forms.ToolStripComboBox()
        Me.xAdd = New System.Windows.Forms.ToolStripButton()
        Me.xModify = New System.Windows.Forms.ToolStripButton()
        Me.xDelete = New System.Windows.Forms.ToolStripButton()
        Me.xSelect = New System.Windows.Forms.ToolStripButton()
        Me.GoodsIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FProductIndexDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnGoodsTypeString = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsSmallKindDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsStandardDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnGoodsType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoodsDescibeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnColor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnfShowColor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnStateString = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fUseMolCalcVapour = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.xColumnfLiqVolRatio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnfMol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MonCurrentDensityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MonCurrentTemperatureDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnfTR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarkDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnState = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OperatorIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OperateTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTRDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'xDataGridView
        '
        Me.xDataGridView.AllowUserToAddRows = False
        Me.xDataGridView.AllowUserToDeleteRows = False
        Me.xDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xDataGridView.AutoGenerateColumns = False
        Me.xDataGridView.ColumnHeadersHeight = 50
        Me.xDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GoodsIDDataGridViewTextBoxColumn, Me.FProductIndexDataGridViewTextBoxColumn, Me.xColumnGoodsTypeString, Me.GoodsSmallKindDataGridViewTextBoxColumn, Me.GoodsStandardDataGridViewTextBoxColumn, Me.xColumnGoodsType, Me.GoodsDescibeDataGridViewTextBoxColumn, Me.xColumnColor, Me.xColumnfShowColor, Me.xColumnStateString, Me.fUseMolCalcVapour, Me.xColumnfLiqVolRatio, Me.xColumnfMol, Me.MonCurrentDensityDataGridViewTextBoxColumn, Me.MonCurrentTemperatureDataGridViewTextBoxColumn, Me.xColumnfTR, Me.RemarkDataGridViewTextBoxColumn, Me.xColumnState, Me.OperatorIDDataGridViewTextBoxColumn, Me.OperateTimeDataGridViewTextBoxColumn, Me.FTRDataGridViewTextBoxColumn})
        Me.xDataGridView.DataSource = Me.xBS
        Me.xDataGridView.Location = New System.Drawing.Point(0, 28)
        Me.xDataGridView.Name = "xDataGridView"
        Me.xDataGridView.ReadOnly = True
        Me.xDataGridView.RowTemplate.Height = 23
        Me.xDataGridView.Size = New System.Drawing.Size(1001, 378)
        Me.xDataGridView.TabIndex = 1
        '
        'xBS
        '
        Me.xBS.DataSource = GetType(DalnoLix.ProductEntity)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xClassLab, Me.xClass, Me.xAdd, Me.xModify, Me.xDelete, Me.xSelect})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1001, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'xClassLab
        '
        Me.xClassLab.Name = "xClassLab"
        Me.xClassLab.Size = New System.Drawing.Size(71, 22)
        Me.xClassLab.Text = "请选择类别:"
        '
        'xClass
        '
        Me.xClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xClass.Name = "xClass"
        Me.xClass.Size = New System.Drawing.Size(121, 25)
        '
        'xAdd
        '
        Me.xAdd.Image = My.Resources.Resources.ImgAdd
        Me.xAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xAdd.Name = "xAdd"
        Me.xAdd.Size = New System.Drawing.Size(52, 22)
        Me.xAdd.Tag = "DalnoLix.Main.Config.ProductManage.Add"
        Me.xAdd.Text = "添加"
        '
        'xModify
        '
        Me.xModify.Image = My.Resources.Resources.ImgModify
        Me.xModify.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xModify.Name = "xModify"
        Me.xModify.Size = New System.Drawing.Size(52, 22)
        Me.xModify.Tag = "DalnoLix.Main.Config.ProductManage.Update"
        Me.xModify.Text = "修改"
        '
        'xDelete
        '
        Me.xDelete.Image = My.Resources.Resources.ImgDelete
        Me.xDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xDelete.Name = "xDelete"
        Me.xDelete.Size = New System.Drawing.Size(52, 22)
        Me.xDelete.Tag = "DalnoLix.Main.Config.ProductManage.Delete"
        Me.xDelete.Text = "删除"
        Me.xDelete.ToolTipText = "只有状态为暂停使用的记录可以删除"
        '
        'xSelect
        '
        Me.xSelect.Image = My.Resources.Resources.ImgSelect
        Me.xSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xSelect.Name = "xSelect"
        Me.xSelect.Size = New System.Drawing.Size(52, 22)
        Me.xSelect.Text = "选择"
        '
        'GoodsIDDataGridViewTextBoxColumn
        '
        Me.GoodsIDDataGridViewTextBoxColumn.DataPropertyName = "GoodsID"
        Me.GoodsIDDataGridViewTextBoxColumn.HeaderText = "品名"
        Me.GoodsIDDataGridViewTextBoxColumn.Name = "GoodsIDDataGridViewTextBoxColumn"
        Me.GoodsIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.GoodsIDDataGridViewTextBoxColumn.Width = 120
        '
        'FProductIndexDataGridViewTextBoxColumn
        '
        Me.FProductIndexDataGridViewTextBoxColumn.DataPropertyName = "fProductIndex"
        Me.FProductIndexDataGridViewTextBoxColumn.HeaderText = "编码"
        Me.FProductIndexDataGridViewTextBoxColumn.Name = "FProductIndexDataGridViewTextBoxColumn"
        Me.FProductIndexDataGridViewTextBoxColumn.ReadOnly = True
        Me.FProductIndexDataGridViewTextBoxColumn.Width = 60
        '
        'xColumnGoodsTypeString
        '
        Me.xColumnGoodsTypeString.HeaderText = "大类"
        Me.xColumnGoodsTypeString.Name = "xColumnGoodsTypeString"
        Me.xColumnGoodsTypeString.ReadOnly = True
        '
        'GoodsSmallKindDataGridViewTextBoxColumn
        '
        Me.GoodsSmallKindDataGridViewTextBoxColumn.DataPropertyName = "GoodsSmallKind"
        Me.GoodsSmallKindDataGridViewTextBoxColumn.HeaderText = "小类"
        Me.GoodsSmallKindDataGridViewTextBoxColumn.Name = "GoodsSmallKindDataGridViewTextBoxColumn"
        Me.GoodsSmallKindDataGridViewTextBoxColumn.ReadOnly = True
        '
        'GoodsStandardDataGridViewTextBoxColumn
        '
        Me.GoodsStandardDataGridViewTextBoxColumn.DataPropertyName = "GoodsStandard"
        Me.GoodsStandardDataGridViewTextBoxColumn.HeaderText = "规格"
        Me.GoodsStandardDataGridViewTextBoxColumn.Name = "GoodsStandardDataGridViewTextBoxColumn"
        Me.GoodsStandardDataGridViewTextBoxColumn.ReadOnly = True
        '
        'xColumnGoodsType
        '
        Me.xColumnGoodsType.DataPropertyName = "GoodsType"
        Me.xColumnGoodsType.HeaderText = "大类GoodsType"
        Me.xColumnGoodsType.Name = "xColumnGoodsType"
        Me.xColumnGoodsType.ReadOnly = True
        Me.xColumnGoodsType.Visible = False
        '
        'GoodsDescibeDataGridViewTextBoxColumn
        '
        Me.GoodsDescibeDataGridViewTextBoxColumn.DataPropertyName = "GoodsDescibe"
        Me.GoodsDescibeDataGridViewTextBoxColumn.HeaderText = "描述"
        Me.GoodsDescibeDataGridViewTextBoxColumn.Name = "GoodsDescibeDataGridViewTextBoxColumn"
        Me.GoodsDescibeDataGridViewTextBoxColumn.ReadOnly = True
        Me.GoodsDescibeDataGridViewTextBoxColumn.Width = 150
        '
        'xColumnColor
        '
        Me.xColumnColor.HeaderText = "显示颜色"
        Me.xColumnColor.Name = "xColumnColor"
        Me.xColumnColor.ReadOnly = True
        Me.xColumnColor.Width = 60
        '
        'xColumnfShowColor
        '
        Me.xColumnfShowColor.DataPropertyName = "fShowColor"
        Me.xColumnfShowColor.HeaderText = "fShowColor"
        Me.xColumnfShowColor.Name = "xColumnfShowColor"
        Me.xColumnfShowColor.ReadOnly = True
        Me.xColumnfShowColor.Visible = False
        '
        'xColumnStateString
        '
        Me.xColumnStateString.HeaderText = "状态"
        Me.xColumnStateString.Name = "xColumnStateString"
        Me.xColumnStateString.ReadOnly = True
        Me.xColumnStateString.Width = 80
        '
        'fUseMolCalcVapour
        '
        Me.fUseMolCalcVapour.DataPropertyName = "fUseMolCalcVapour"
        Me.fUseMolCalcVapour.HeaderText = "是否使用摩尔质量计算"
        Me.fUseMolCalcVapour.Name = "fUseMolCalcVapour"
        Me.fUseMolCalcVapour.ReadOnly = True
        Me.fUseMolCalcVapour.Width = 60
        '
        'xColumnfLiqVolRatio
        '
        Me.xColumnfLiqVolRatio.DataPropertyName = "fLiqVolRatio"
        Me.xColumnfLiqVolRatio.HeaderText = "汽相液相比"
        Me.xColumnfLiqVolRatio.Name = "xColumnfLiqVolRatio"
        Me.xColumnfLiqVolRatio.ReadOnly = True
        Me.xColumnfLiqVolRatio.Width = 80
        '
        'xColumnfMol
        '
        Me.xColumnfMol.DataPropertyName = "fMol"
        Me.xColumnfMol.HeaderText = "摩尔质量"
        Me.xColumnfMol.Name = "xColumnfMol"
        Me.xColumnfMol.ReadOnly = True
        Me.xColumnfMol.Width = 80
        '
        'MonCurrentDensityDataGridViewTextBoxColumn
        '
        Me.MonCurrentDensityDataGridViewTextBoxColumn.DataPropertyName = "monCurrentDensity"
        Me.MonCurrentDensityDataGridViewTextBoxColumn.HeaderText = "monCurrentDensity"
        Me.MonCurrentDensityDataGridViewTextBoxColumn.Name = "MonCurrentDensityDataGridViewTextBoxColumn"
        Me.MonCurrentDensityDataGridViewTextBoxColumn.ReadOnly = True
        Me.MonCurrentDensityDataGridViewTextBoxColumn.Visible = False
        '
        'MonCurrentTemperatureDataGridViewTextBoxColumn
        '
        Me.MonCurrentTemperatureDataGridViewTextBoxColumn.DataPropertyName = "monCurrentTemperature"
        Me.MonCurrentTemperatureDataGridViewTextBoxColumn.HeaderText = "monCurrentTemperature"
        Me.MonCurrentTemperatureDataGridViewTextBoxColumn.Name = "MonCurrentTemperatureDataGridViewTextBoxColumn"
        Me.MonCurrentTemperatureDataGridViewTextBoxColumn.ReadOnly = True
        Me.MonCurrentTemperatureDataGridViewTextBoxColumn.Visible = False
        '
        'xColumnfTR
        '
        Me.xColumnfTR.DataPropertyName = "fTR"
        Me.xColumnfTR.HeaderText = "温度补偿系数"
        Me.xColumnfTR.Name = "xColumnfTR"
        Me.xColumnfTR.ReadOnly = True
        '
        'RemarkDataGridViewTextBoxColumn
        '
        Me.RemarkDataGridViewTextBoxColumn.DataPropertyName = "Remark"
        Me.RemarkDataGridViewTextBoxColumn.HeaderText = "备注"
        Me.RemarkDataGridViewTextBoxColumn.Name = "RemarkDataGridViewTextBoxColumn"
        Me.RemarkDataGridViewTextBoxColumn.ReadOnly = True
        Me.RemarkDataGridViewTextBoxColumn.Width = 150
        '
        'xColumnState
        '
        Me.xColumnState.DataPropertyName = "State"
        Me.xColumnState.HeaderText = "State"
        Me.xColumnState.Name = "xColumnState"
        Me.xColumnState.ReadOnly = True
        Me.xColumnState.Visible = False
        '
        'OperatorIDDataGridViewTextBoxColumn
        '
        Me.OperatorIDDataGridViewTextBoxColumn.DataPropertyName = "OperatorID"
        Me.OperatorIDDataGridViewTextBoxColumn.HeaderText = "OperatorID"
        Me.OperatorIDDataGridViewTextBoxColumn.Name = "OperatorIDDataGridViewTextBoxColumn"
        Me.OperatorIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.OperatorIDDataGridViewTextBoxColumn.Visible = False
        '
        'OperateTimeDataGridViewTextBoxColumn
        '
        Me.OperateTimeDataGridViewTextBoxColumn.DataPropertyName = "OperateTime"
        Me.OperateTimeDataGridViewTextBoxColumn.HeaderText = "OperateTime"
        Me.OperateTimeDataGridViewTextBoxColumn.Name = "OperateTimeDataGridViewTextBoxColumn"
        Me.OperateTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.OperateTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FTRDataGridViewTextBoxColumn
        '
        Me.FTRDataGridViewTextBoxColumn.DataPropertyName = "fTR"
        Me.FTRDataGridViewTextBoxColumn.HeaderText = "fTR"
        Me.FTRDataGridViewTextBoxColumn.Name = "FTRDataGridViewTextBoxColumn"
        Me.FTRDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTRDataGridViewTextBoxColumn.Visible = False
        '
        'FrmGoodsBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1001, 406)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.xDataGridView)
        Me.DoubleBuffered = False
        Me.Name = "FrmGoodsBase"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "品名基础数据"
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xBS As System.Windows.Forms.BindingSource
    Friend WithEvents xDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents GoodIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents State As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents xClassLab As System.Windows.Forms.ToolStripLabel
    Friend WithEvents xClass As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents xAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents xModify As System.Windows.Forms.ToolStripButton
    Friend WithEvents xDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents xSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents GoodsIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FProductIndexDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnGoodsTypeString As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsSmallKindDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsStandardDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnGoodsType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoodsDescibeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnColor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnfShowColor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnStateString As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fUseMolCalcVapour As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents xColumnfLiqVolRatio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnfMol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MonCurrentDensityDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MonCurrentTemperatureDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnfTR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemarkDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnState As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OperatorIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OperateTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FTRDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn

End Class

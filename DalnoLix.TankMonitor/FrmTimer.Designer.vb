<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTimer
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
        Me.components = New System.ComponentModel.Container()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.FCaptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnObj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnTimerType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTimerDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnCustomData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FRemarkDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FCreatorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FCreateTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnStatusText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FUpdatorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FUpdateTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FStatusDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FObjGIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FModuleDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnGID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTimerTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.xDsTimer1 = New DalnoLix.DSTimer()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.xBtnAdd = New System.Windows.Forms.ToolStripButton()
        Me.xCopyAdd = New System.Windows.Forms.ToolStripButton()
        Me.xBtnUpdate = New System.Windows.Forms.ToolStripButton()
        Me.xBtnDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xDsTimer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.DataGridView1)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(795, 343)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(795, 368)
        Me.ToolStripContainer1.TabIndex = 0
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FCaptionDataGridViewTextBoxColumn, Me.xColumnObj, Me.xColumnTimerType, Me.FTimerDataGridViewTextBoxColumn, Me.xColumnCustomData, Me.FRemarkDataGridViewTextBoxColumn, Me.FCreatorDataGridViewTextBoxColumn, Me.FCreateTimeDataGridViewTextBoxColumn, Me.xColumnStatusText, Me.FUpdatorDataGridViewTextBoxColumn, Me.FUpdateTimeDataGridViewTextBoxColumn, Me.FStatusDataGridViewTextBoxColumn, Me.FObjGIDDataGridViewTextBoxColumn, Me.FModuleDataGridViewTextBoxColumn, Me.xColumnGID, Me.FTimerTypeDataGridViewTextBoxColumn})
        Me.DataGridView1.DataSource = Me.xBindingSource1
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(795, 343)
        Me.DataGridView1.TabIndex = 0
        '
        'FCaptionDataGridViewTextBoxColumn
        '
        Me.FCaptionDataGridViewTextBoxColumn.DataPropertyName = "fCaption"
        Me.FCaptionDataGridViewTextBoxColumn.HeaderText = "定时主题"
        Me.FCaptionDataGridViewTextBoxColumn.Name = "FCaptionDataGridViewTextBoxColumn"
        Me.FCaptionDataGridViewTextBoxColumn.ReadOnly = True
        Me.FCaptionDataGridViewTextBoxColumn.Width = 150
        '
        'xColumnObj
        '
        Me.xColumnObj.HeaderText = "定时对像"
        Me.xColumnObj.Name = "xColumnObj"
        Me.xColumnObj.ReadOnly = True
        '
        'xColumnTimerType
        '
        Me.xColumnTimerType.HeaderText = "定时类型"
        Me.xColumnTimerType.Name = "xColumnTimerType"
        Me.xColumnTimerType.ReadOnly = True
        '
        'FTimerDataGridViewTextBoxColumn
        '
        Me.FTimerDataGridViewTextBoxColumn.DataPropertyName = "fTimer"
        Me.FTimerDataGridViewTextBoxColumn.HeaderText = "定时设置"
        Me.FTimerDataGridViewTextBoxColumn.Name = "FTimerDataGridViewTextBoxColumn"
        Me.FTimerDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTimerDataGridViewTextBoxColumn.Width = 180
        '
        'xColumnCustomData
        '
        Me.xColumnCustomData.DataPropertyName = "fCustomData"
        Me.xColumnCustomData.HeaderText = "手工命令"
        Me.xColumnCustomData.Name = "xColumnCustomData"
        Me.xColumnCustomData.ReadOnly = True
        '
        'FRemarkDataGridViewTextBoxColumn
        '
        Me.FRemarkDataGridViewTextBoxColumn.DataPropertyName = "fRemark"
        Me.FRemarkDataGridViewTextBoxColumn.HeaderText = "备注"
        Me.FRemarkDataGridViewTextBoxColumn.Name = "FRemarkDataGridViewTextBoxColumn"
        Me.FRemarkDataGridViewTextBoxColumn.ReadOnly = True
        Me.FRemarkDataGridViewTextBoxColumn.Width = 150
        '
        'FCreatorDataGridViewTextBoxColumn
        '
        Me.FCreatorDataGridViewTextBoxColumn.DataPropertyName = "fCreator"
        Me.FCreatorDataGridViewTextBoxColumn.HeaderText = "fCreator"
        Me.FCreatorDataGridViewTextBoxColumn.Name = "FCreatorDataGridViewTextBoxColumn"
        Me.FCreatorDataGridViewTextBoxColumn.ReadOnly = True
        Me.FCreatorDataGridViewTextBoxColumn.Visible = False
        '
        'FCreateTimeDataGridViewTextBoxColumn
        '
        Me.FCreateTimeDataGridViewTextBoxColumn.DataPropertyName = "fCreateTime"
        Me.FCreateTimeDataGridViewTextBoxColumn.HeaderText = "fCreateTime"
        Me.FCreateTimeDataGridViewTextBoxColumn.Name = "FCreateTimeDataGridViewTextBoxColumn"
        Me.FCreateTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FCreateTimeDataGridViewTextBoxColumn.Visible = False
        '
        'xColumnStatusText
        '
        Me.xColumnStatusText.HeaderText = "状态"
        Me.xColumnStatusText.Name = "xColumnStatusText"
        Me.xColumnStatusText.ReadOnly = True
        '
        'FUpdatorDataGridViewTextBoxColumn
        '
        Me.FUpdatorDataGridViewTextBoxColumn.DataPropertyName = "fUpdator"
        Me.FUpdatorDataGridViewTextBoxColumn.HeaderText = "fUpdator"
        Me.FUpdatorDataGridViewTextBoxColumn.Name = "FUpdatorDataGridViewTextBoxColumn"
        Me.FUpdatorDataGridViewTextBoxColumn.ReadOnly = True
        Me.FUpdatorDataGridViewTextBoxColumn.Visible = False
        '
        'FUpdateTimeDataGridViewTextBoxColumn
        '
        Me.FUpdateTimeDataGridViewTextBoxColumn.DataPropertyName = "fUpdateTime"
        Me.FUpdateTimeDataGridViewTextBoxColumn.HeaderText = "fUpdateTime"
        Me.FUpdateTimeDataGridViewTextBoxColumn.Name = "FUpdateTimeDataGridViewTextBoxColumn"
        Me.FUpdateTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FUpdateTimeDataGridViewTextBoxColumn.Visible = False
        '
        'FStatusDataGridViewTextBoxColumn
        '
        Me.FStatusDataGridViewTextBoxColumn.DataPropertyName = "fStatus"
        Me.FStatusDataGridViewTextBoxColumn.HeaderText = "fStatus"
        Me.FStatusDataGridViewTextBoxColumn.Name = "FStatusDataGridViewTextBoxColumn"
        Me.FStatusDataGridViewTextBoxColumn.ReadOnly = True
        Me.FStatusDataGridViewTextBoxColumn.Visible = False
        '
        'FObjGIDDataGridViewTextBoxColumn
        '
        Me.FObjGIDDataGridViewTextBoxColumn.DataPropertyName = "fObjGID"
        Me.FObjGIDDataGridViewTextBoxColumn.HeaderText = "fObjGID"
        Me.FObjGIDDataGridViewTextBoxColumn.Name = "FObjGIDDataGridViewTextBoxColumn"
        Me.FObjGIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.FObjGIDDataGridViewTextBoxColumn.Visible = False
        '
        'FModuleDataGridViewTextBoxColumn
        '
        Me.FModuleDataGridViewTextBoxColumn.DataPropertyName = "fModule"
        Me.FModuleDataGridViewTextBoxColumn.HeaderText = "fModule"
        Me.FModuleDataGridViewTextBoxColumn.Name = "FModuleDataGridViewTextBoxColumn"
        Me.FModuleDataGridViewTextBoxColumn.ReadOnly = True
        Me.FModuleDataGridViewTextBoxColumn.Visible = False
        '
        'xColumnGID
        '
        Me.xColumnGID.DataPropertyName = "fGID"
        Me.xColumnGID.HeaderText = "fGID"
        Me.xColumnGID.Name = "xColumnGID"
        Me.xColumnGID.ReadOnly = True
        Me.xColumnGID.Visible = False
        '
        'FTimerTypeDataGridViewTextBoxColumn
        '
        Me.FTimerTypeDataGridViewTextBoxColumn.DataPropertyName = "fTimerType"
        Me.FTimerTypeDataGridViewTextBoxColumn.HeaderText = "fTimerType"
        Me.FTimerTypeDataGridViewTextBoxColumn.Name = "FTimerTypeDataGridViewTextBoxColumn"
        Me.FTimerTypeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FTimerTypeDataGridViewTextBoxColumn.Visible = False
        '
        'xBindingSource1
        '
        Me.xBindingSource1.DataMember = "Config_Timer"
        Me.xBindingSource1.DataSource = Me.xDsTimer1
        '
        'xDsTimer1
        '
        Me.xDsTimer1.DataSetName = "DSTimer"
        Me.xDsTimer1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xBtnAdd, Me.xCopyAdd, Me.xBtnUpdate, Me.xBtnDelete})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(268, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'xBtnAdd
        '
        Me.xBtnAdd.Image = My.Resources.Resources.ImgAdd
        Me.xBtnAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xBtnAdd.Name = "xBtnAdd"
        Me.xBtnAdd.Size = New System.Drawing.Size(52, 22)
        Me.xBtnAdd.Tag = "DalnoLix.TankMonitor.Base.TimerTask.Add"
        Me.xBtnAdd.Text = "添加"
        '
        'xCopyAdd
        '
        Me.xCopyAdd.Image = My.Resources.Resources.ImgCopyAdd
        Me.xCopyAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xCopyAdd.Name = "xCopyAdd"
        Me.xCopyAdd.Size = New System.Drawing.Size(100, 22)
        Me.xCopyAdd.Tag = "DalnoLix.TankMonitor.Base.TimerTask.Add"
        Me.xCopyAdd.Text = "复制定时任务"
        '
        'xBtnUpdate
        '
        Me.xBtnUpdate.Image = My.Resources.Resources.ImgModify
        Me.xBtnUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xBtnUpdate.Name = "xBtnUpdate"
        Me.xBtnUpdate.Size = New System.Drawing.Size(52, 22)
        Me.xBtnUpdate.Tag = "DalnoLix.TankMonitor.Base.TimerTask.Update"
        Me.xBtnUpdate.Text = "修改"
        '
        'xBtnDelete
        '
        Me.xBtnDelete.Image = My.Resources.Resources.ImgDelete
        Me.xBtnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xBtnDelete.Name = "xBtnDelete"
        Me.xBtnDelete.Size = New System.Drawing.Size(52, 22)
        Me.xBtnDelete.Tag = "DalnoLix.TankMonitor.Base.TimerTask.Delete"
        Me.xBtnDelete.Text = "删除"
        '
        'FrmTimer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(795, 368)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Name = "FrmTimer"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "定时器设置,注意在配置定时任务时，所有定时任务暂停，退出时恢复"
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xDsTimer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents xBtnAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents xBtnUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents xBtnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents xBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents xDsTimer1 As DalnoLix.DSTimer
    Friend WithEvents FCaptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnObj As DataGridViewTextBoxColumn

    Friend WithEvents xColumnTimerType As DataGridViewTextBoxColumn

    Friend WithEvents FTimerDataGridViewTextBoxColumn As DataGridViewTextBoxColumn

    Friend WithEvents xColumnCustomData As DataGridViewTextBoxColumn

    Friend WithEvents FRemarkDataGridViewTextBoxColumn As DataGridViewTextBoxColumn

    Friend WithEvents FCreatorDataGridViewTextBoxColumn As DataGridViewTextBoxColumn

    Friend WithEvents FCreateTimeDataGridViewTextBoxColumn As DataGridViewTextBoxColumn

    Friend WithEvents xColumnStatusText As DataGridViewTextBoxColumn

    Friend WithEvents FUpdatorDataGridViewTextBoxColumn As DataGridViewTextBoxColumn

    Friend WithEvents FUpdateTimeDataGridViewTextBoxColumn As DataGridViewTextBoxColumn

    Friend WithEvents FStatusDataGridViewTextBoxColumn As DataGridViewTextBoxColumn

    Friend WithEvents FObjGIDDataGridViewTextBoxColumn As DataGridViewTextBoxColumn

    Friend WithEvents FModuleDataGridViewTextBoxColumn As DataGridViewTextBoxColumn

    Friend WithEvents xColumnGID As DataGridViewTextBoxColumn

    Friend WithEvents FTimerTypeDataGridViewTextBoxColumn As DataGridViewTextBoxColumn

    Friend WithEvents xCopyAdd As System.Windows.Forms.ToolStripButton
End Class

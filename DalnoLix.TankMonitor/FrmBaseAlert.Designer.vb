<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBaseAlert
    Inherits DevComponents.DotNetBar.OfficeForm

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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.xDataGridView1 = New System.Windows.Forms.DataGridView()
        Me.xColumnTankName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnObjGID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnAlertEntityText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnAlertTypeText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FEnabledDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.xColumnGID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnAlertEntityDataGridViewTextBox = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnAlertTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAlertSubjectDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAlertValueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAlertValueWaveDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fChangeAlertBaseValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAlertRepeatDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.FAlertUserDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FSoundFileDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnSoundRepeat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FSoundPlayRepeatDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnfAutoEnd = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.FRemarkDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FCreatorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FCreatTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FUpdatorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FUpdateTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAlertContentDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.xComboBoxTank = New System.Windows.Forms.ToolStripComboBox()
        Me.xButtonAdd = New System.Windows.Forms.ToolStripButton()
        Me.xButtonUpdate = New System.Windows.Forms.ToolStripButton()
        Me.xButtonDelete = New System.Windows.Forms.ToolStripButton()
        Me.xCopy = New System.Windows.Forms.ToolStripButton()
        Me.FMustReplyDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        CType(Me.xDataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.xDataGridView1)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(1275, 576)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(1275, 601)
        Me.ToolStripContainer1.TabIndex = 0
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'xDataGridView1
        '
        Me.xDataGridView1.AllowUserToAddRows = False
        Me.xDataGridView1.AllowUserToDeleteRows = False
        Me.xDataGridView1.AutoGenerateColumns = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xDataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.xDataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnTankName, Me.xColumnObjGID, Me.xColumnAlertEntityText, Me.xColumnAlertTypeText, Me.FEnabledDataGridViewCheckBoxColumn, Me.xColumnGID, Me.xColumnAlertEntityDataGridViewTextBox, Me.xColumnAlertTypeDataGridViewTextBoxColumn, Me.FAlertSubjectDataGridViewTextBoxColumn, Me.FAlertValueDataGridViewTextBoxColumn, Me.FAlertValueWaveDataGridViewTextBoxColumn, Me.fChangeAlertBaseValue, Me.FAlertRepeatDataGridViewCheckBoxColumn, Me.FAlertUserDataGridViewTextBoxColumn, Me.FSoundFileDataGridViewTextBoxColumn, Me.xColumnSoundRepeat, Me.FSoundPlayRepeatDataGridViewTextBoxColumn, Me.xColumnfAutoEnd, Me.FRemarkDataGridViewTextBoxColumn, Me.FCreatorDataGridViewTextBoxColumn, Me.FCreatTimeDataGridViewTextBoxColumn, Me.FUpdatorDataGridViewTextBoxColumn, Me.FUpdateTimeDataGridViewTextBoxColumn, Me.FAlertContentDataGridViewTextBoxColumn})
        Me.xDataGridView1.DataSource = Me.xBindingSource1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.xDataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.xDataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.xDataGridView1.Name = "xDataGridView1"
        Me.xDataGridView1.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xDataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.xDataGridView1.RowTemplate.Height = 23
        Me.xDataGridView1.Size = New System.Drawing.Size(1275, 576)
        Me.xDataGridView1.TabIndex = 0
        '
        'xColumnTankName
        '
        Me.xColumnTankName.HeaderText = "罐名"
        Me.xColumnTankName.Name = "xColumnTankName"
        Me.xColumnTankName.ReadOnly = True
        '
        'xColumnObjGID
        '
        Me.xColumnObjGID.DataPropertyName = "fObjGID"
        Me.xColumnObjGID.HeaderText = "fObjGID"
        Me.xColumnObjGID.Name = "xColumnObjGID"
        Me.xColumnObjGID.ReadOnly = True
        Me.xColumnObjGID.Visible = False
        '
        'xColumnAlertEntityText
        '
        Me.xColumnAlertEntityText.HeaderText = "报警项"
        Me.xColumnAlertEntityText.Name = "xColumnAlertEntityText"
        Me.xColumnAlertEntityText.ReadOnly = True
        '
        'xColumnAlertTypeText
        '
        Me.xColumnAlertTypeText.HeaderText = "报警类型"
        Me.xColumnAlertTypeText.Name = "xColumnAlertTypeText"
        Me.xColumnAlertTypeText.ReadOnly = True
        '
        'FEnabledDataGridViewCheckBoxColumn
        '
        Me.FEnabledDataGridViewCheckBoxColumn.DataPropertyName = "fEnabled"
        Me.FEnabledDataGridViewCheckBoxColumn.HeaderText = "启用"
        Me.FEnabledDataGridViewCheckBoxColumn.Name = "FEnabledDataGridViewCheckBoxColumn"
        Me.FEnabledDataGridViewCheckBoxColumn.ReadOnly = True
        Me.FEnabledDataGridViewCheckBoxColumn.Width = 50
        '
        'xColumnGID
        '
        Me.xColumnGID.DataPropertyName = "fGID"
        Me.xColumnGID.HeaderText = "fGID"
        Me.xColumnGID.Name = "xColumnGID"
        Me.xColumnGID.ReadOnly = True
        Me.xColumnGID.Visible = False
        '
        'xColumnAlertEntityDataGridViewTextBox
        '
        Me.xColumnAlertEntityDataGridViewTextBox.DataPropertyName = "fAlertEntity"
        Me.xColumnAlertEntityDataGridViewTextBox.HeaderText = "fAlertEntity"
        Me.xColumnAlertEntityDataGridViewTextBox.Name = "xColumnAlertEntityDataGridViewTextBox"
        Me.xColumnAlertEntityDataGridViewTextBox.ReadOnly = True
        Me.xColumnAlertEntityDataGridViewTextBox.Visible = False
        '
        'xColumnAlertTypeDataGridViewTextBoxColumn
        '
        Me.xColumnAlertTypeDataGridViewTextBoxColumn.DataPropertyName = "fAlertType"
        Me.xColumnAlertTypeDataGridViewTextBoxColumn.HeaderText = "fAlertType"
        Me.xColumnAlertTypeDataGridViewTextBoxColumn.Name = "xColumnAlertTypeDataGridViewTextBoxColumn"
        Me.xColumnAlertTypeDataGridViewTextBoxColumn.ReadOnly = True
        Me.xColumnAlertTypeDataGridViewTextBoxColumn.Visible = False
        '
        'FAlertSubjectDataGridViewTextBoxColumn
        '
        Me.FAlertSubjectDataGridViewTextBoxColumn.DataPropertyName = "fAlertSubject"
        Me.FAlertSubjectDataGridViewTextBoxColumn.HeaderText = "报警主题"
        Me.FAlertSubjectDataGridViewTextBoxColumn.Name = "FAlertSubjectDataGridViewTextBoxColumn"
        Me.FAlertSubjectDataGridViewTextBoxColumn.ReadOnly = True
        Me.FAlertSubjectDataGridViewTextBoxColumn.Width = 150
        '
        'FAlertValueDataGridViewTextBoxColumn
        '
        Me.FAlertValueDataGridViewTextBoxColumn.DataPropertyName = "fAlertValue"
        Me.FAlertValueDataGridViewTextBoxColumn.HeaderText = "报警值"
        Me.FAlertValueDataGridViewTextBoxColumn.Name = "FAlertValueDataGridViewTextBoxColumn"
        Me.FAlertValueDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FAlertValueWaveDataGridViewTextBoxColumn
        '
        Me.FAlertValueWaveDataGridViewTextBoxColumn.DataPropertyName = "fAlertValueWave"
        Me.FAlertValueWaveDataGridViewTextBoxColumn.HeaderText = "报警滞后时间(秒)"
        Me.FAlertValueWaveDataGridViewTextBoxColumn.Name = "FAlertValueWaveDataGridViewTextBoxColumn"
        Me.FAlertValueWaveDataGridViewTextBoxColumn.ReadOnly = True
        Me.FAlertValueWaveDataGridViewTextBoxColumn.Width = 130
        '
        'fChangeAlertBaseValue
        '
        Me.fChangeAlertBaseValue.DataPropertyName = "fChangeAlertBaseValue"
        DataGridViewCellStyle4.NullValue = "无值"
        Me.fChangeAlertBaseValue.DefaultCellStyle = DataGridViewCellStyle4
        Me.fChangeAlertBaseValue.HeaderText = "变化基准值"
        Me.fChangeAlertBaseValue.Name = "fChangeAlertBaseValue"
        Me.fChangeAlertBaseValue.ReadOnly = True
        '
        'FAlertRepeatDataGridViewCheckBoxColumn
        '
        Me.FAlertRepeatDataGridViewCheckBoxColumn.DataPropertyName = "fAlertRepeat"
        Me.FAlertRepeatDataGridViewCheckBoxColumn.HeaderText = "fAlertRepeat"
        Me.FAlertRepeatDataGridViewCheckBoxColumn.Name = "FAlertRepeatDataGridViewCheckBoxColumn"
        Me.FAlertRepeatDataGridViewCheckBoxColumn.ReadOnly = True
        Me.FAlertRepeatDataGridViewCheckBoxColumn.Visible = False
        '
        'FAlertUserDataGridViewTextBoxColumn
        '
        Me.FAlertUserDataGridViewTextBoxColumn.DataPropertyName = "fAlertUser"
        Me.FAlertUserDataGridViewTextBoxColumn.HeaderText = "fAlertUser"
        Me.FAlertUserDataGridViewTextBoxColumn.Name = "FAlertUserDataGridViewTextBoxColumn"
        Me.FAlertUserDataGridViewTextBoxColumn.ReadOnly = True
        Me.FAlertUserDataGridViewTextBoxColumn.Visible = False
        '
        'FSoundFileDataGridViewTextBoxColumn
        '
        Me.FSoundFileDataGridViewTextBoxColumn.DataPropertyName = "fSoundFile"
        Me.FSoundFileDataGridViewTextBoxColumn.HeaderText = "报警声音"
        Me.FSoundFileDataGridViewTextBoxColumn.Name = "FSoundFileDataGridViewTextBoxColumn"
        Me.FSoundFileDataGridViewTextBoxColumn.ReadOnly = True
        '
        'xColumnSoundRepeat
        '
        Me.xColumnSoundRepeat.HeaderText = "声音播放"
        Me.xColumnSoundRepeat.Name = "xColumnSoundRepeat"
        Me.xColumnSoundRepeat.ReadOnly = True
        '
        'FSoundPlayRepeatDataGridViewTextBoxColumn
        '
        Me.FSoundPlayRepeatDataGridViewTextBoxColumn.DataPropertyName = "fSoundPlayRepeat"
        Me.FSoundPlayRepeatDataGridViewTextBoxColumn.HeaderText = "fSoundPlayRepeat"
        Me.FSoundPlayRepeatDataGridViewTextBoxColumn.Name = "FSoundPlayRepeatDataGridViewTextBoxColumn"
        Me.FSoundPlayRepeatDataGridViewTextBoxColumn.ReadOnly = True
        Me.FSoundPlayRepeatDataGridViewTextBoxColumn.Visible = False
        '
        'xColumnfAutoEnd
        '
        Me.xColumnfAutoEnd.DataPropertyName = "fAutoEnd"
        Me.xColumnfAutoEnd.HeaderText = "自动处理"
        Me.xColumnfAutoEnd.Name = "xColumnfAutoEnd"
        Me.xColumnfAutoEnd.ReadOnly = True
        '
        'FRemarkDataGridViewTextBoxColumn
        '
        Me.FRemarkDataGridViewTextBoxColumn.DataPropertyName = "fRemark"
        Me.FRemarkDataGridViewTextBoxColumn.HeaderText = "fRemark"
        Me.FRemarkDataGridViewTextBoxColumn.Name = "FRemarkDataGridViewTextBoxColumn"
        Me.FRemarkDataGridViewTextBoxColumn.ReadOnly = True
        Me.FRemarkDataGridViewTextBoxColumn.Visible = False
        '
        'FCreatorDataGridViewTextBoxColumn
        '
        Me.FCreatorDataGridViewTextBoxColumn.DataPropertyName = "fCreator"
        Me.FCreatorDataGridViewTextBoxColumn.HeaderText = "fCreator"
        Me.FCreatorDataGridViewTextBoxColumn.Name = "FCreatorDataGridViewTextBoxColumn"
        Me.FCreatorDataGridViewTextBoxColumn.ReadOnly = True
        Me.FCreatorDataGridViewTextBoxColumn.Visible = False
        '
        'FCreatTimeDataGridViewTextBoxColumn
        '
        Me.FCreatTimeDataGridViewTextBoxColumn.DataPropertyName = "fCreatTime"
        Me.FCreatTimeDataGridViewTextBoxColumn.HeaderText = "fCreatTime"
        Me.FCreatTimeDataGridViewTextBoxColumn.Name = "FCreatTimeDataGridViewTextBoxColumn"
        Me.FCreatTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FCreatTimeDataGridViewTextBoxColumn.Visible = False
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
        'FAlertContentDataGridViewTextBoxColumn
        '
        Me.FAlertContentDataGridViewTextBoxColumn.DataPropertyName = "fAlertContent"
        Me.FAlertContentDataGridViewTextBoxColumn.HeaderText = "报警详细说明"
        Me.FAlertContentDataGridViewTextBoxColumn.Name = "FAlertContentDataGridViewTextBoxColumn"
        Me.FAlertContentDataGridViewTextBoxColumn.ReadOnly = True
        Me.FAlertContentDataGridViewTextBoxColumn.Width = 200
        '
        'xBindingSource1
        '
        Me.xBindingSource1.DataSource = GetType(Base_Alarm)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.xComboBoxTank, Me.xButtonAdd, Me.xButtonUpdate, Me.xButtonDelete, Me.xCopy})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(449, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(35, 22)
        Me.ToolStripLabel1.Text = "罐名:"
        '
        'xComboBoxTank
        '
        Me.xComboBoxTank.Name = "xComboBoxTank"
        Me.xComboBoxTank.Size = New System.Drawing.Size(121, 25)
        '
        'xButtonAdd
        '
        Me.xButtonAdd.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.rImgAdd_32_32_0
        Me.xButtonAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xButtonAdd.Name = "xButtonAdd"
        Me.xButtonAdd.Size = New System.Drawing.Size(52, 22)
        Me.xButtonAdd.Tag = "DalnoLix.TankMonitor.Base.AlertConfig.Add"
        Me.xButtonAdd.Text = "添加"
        '
        'xButtonUpdate
        '
        Me.xButtonUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xButtonUpdate.Name = "xButtonUpdate"
        Me.xButtonUpdate.Size = New System.Drawing.Size(36, 22)
        Me.xButtonUpdate.Tag = "DalnoLix.TankMonitor.Base.AlertConfig.Update"
        Me.xButtonUpdate.Text = "修改"
        '
        'xButtonDelete
        '
        Me.xButtonDelete.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.ImgDelete
        Me.xButtonDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xButtonDelete.Name = "xButtonDelete"
        Me.xButtonDelete.Size = New System.Drawing.Size(52, 22)
        Me.xButtonDelete.Tag = "DalnoLix.TankMonitor.Base.AlertConfig.Delete"
        Me.xButtonDelete.Text = "删除"
        '
        'xCopy
        '
        Me.xCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xCopy.Name = "xCopy"
        Me.xCopy.Size = New System.Drawing.Size(108, 22)
        Me.xCopy.Tag = "DalnoLix.TankMonitor.Base.AlertConfig.Add"
        Me.xCopy.Text = "拷贝报警到目标罐"
        '
        'FMustReplyDataGridViewCheckBoxColumn
        '
        Me.FMustReplyDataGridViewCheckBoxColumn.DataPropertyName = "fMustReply"
        Me.FMustReplyDataGridViewCheckBoxColumn.HeaderText = "fMustReply"
        Me.FMustReplyDataGridViewCheckBoxColumn.Name = "FMustReplyDataGridViewCheckBoxColumn"
        Me.FMustReplyDataGridViewCheckBoxColumn.ReadOnly = True
        Me.FMustReplyDataGridViewCheckBoxColumn.Visible = False
        '
        'FrmBaseAlert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1275, 601)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Name = "FrmBaseAlert"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "报警项设置"
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        CType(Me.xDataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents xDataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents xComboBoxTank As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents xButtonAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents xButtonUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents xButtonDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents xBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents FTankNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FMeterAddressDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FMustReplyDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents xCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents FMachineGIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FStampDataGridViewImageColumn As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents xColumnTankName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnObjGID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnAlertEntityText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnAlertTypeText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FEnabledDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents xColumnGID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnAlertEntityDataGridViewTextBox As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnAlertTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAlertSubjectDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAlertValueDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAlertValueWaveDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fChangeAlertBaseValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAlertRepeatDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents FAlertUserDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FSoundFileDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnSoundRepeat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FSoundPlayRepeatDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnfAutoEnd As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents FRemarkDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FCreatorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FCreatTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FUpdatorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FUpdateTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAlertContentDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

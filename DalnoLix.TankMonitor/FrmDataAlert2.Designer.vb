<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDataAlert2
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            _GlobalEvent = Nothing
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
        Dim myResources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDataAlert2))
        Me.xPanel1 = New System.Windows.Forms.Panel()
        Me.xTempClose = New System.Windows.Forms.Button()
        Me.xBatchAccess = New System.Windows.Forms.Button()
        Me.xText = New System.Windows.Forms.Label()
        Me.xBtnClose = New System.Windows.Forms.Button()
        Me.xButtonReply = New System.Windows.Forms.Button()
        Me.xStopSound = New System.Windows.Forms.Button()
        Me.xDataGridView1 = New System.Windows.Forms.DataGridView()
        Me.xColumnTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnfAlertUpdateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FObjectNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAlertSubjectDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAlertContentDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAlertValueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnSetValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnStatusText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FReplyUserDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FreplyTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FReplyContentDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FGIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FCurrentUserDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FBaseGIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FStatusDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAlertSourceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAlertSystemDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAlertTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FObjectAddressDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.xTimerCloseSound = New System.Windows.Forms.Timer(Me.components)
        Me.xTimerShowAlert = New System.Windows.Forms.Timer(Me.components)
        Me.xPanel1.SuspendLayout()
        CType(Me.xDataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xPanel1
        '
        Me.xPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xPanel1.BackColor = System.Drawing.Color.Maroon
        Me.xPanel1.Controls.Add(Me.xTempClose)
        Me.xPanel1.Controls.Add(Me.xBatchAccess)
        Me.xPanel1.Controls.Add(Me.xText)
        Me.xPanel1.Controls.Add(Me.xBtnClose)
        Me.xPanel1.Controls.Add(Me.xButtonReply)
        Me.xPanel1.Controls.Add(Me.xStopSound)
        Me.xPanel1.Location = New System.Drawing.Point(0, 0)
        Me.xPanel1.Name = "xPanel1"
        Me.xPanel1.Size = New System.Drawing.Size(1292, 25)
        Me.xPanel1.TabIndex = 4
        '
        'xTempClose
        '
        Me.xTempClose.BackColor = System.Drawing.SystemColors.Control
        Me.xTempClose.Location = New System.Drawing.Point(333, 2)
        Me.xTempClose.Name = "xTempClose"
        Me.xTempClose.Size = New System.Drawing.Size(75, 23)
        Me.xTempClose.TabIndex = 10
        Me.xTempClose.Tag = "DalnoLix.TankMonitor.Access.AlertView.TempClose"
        Me.xTempClose.Text = "临时关闭"
        Me.xTempClose.UseVisualStyleBackColor = False
        '
        'xBatchAccess
        '
        Me.xBatchAccess.BackColor = System.Drawing.SystemColors.Control
        Me.xBatchAccess.Location = New System.Drawing.Point(170, 2)
        Me.xBatchAccess.Name = "xBatchAccess"
        Me.xBatchAccess.Size = New System.Drawing.Size(75, 23)
        Me.xBatchAccess.TabIndex = 9
        Me.xBatchAccess.Tag = "DalnoLix.TankMonitor.Access.AlertView.BatchReply"
        Me.xBatchAccess.Text = "处理全部"
        Me.xBatchAccess.UseVisualStyleBackColor = False
        '
        'xText
        '
        Me.xText.AutoSize = True
        Me.xText.ForeColor = System.Drawing.Color.Lime
        Me.xText.Location = New System.Drawing.Point(438, 7)
        Me.xText.Name = "xText"
        Me.xText.Size = New System.Drawing.Size(65, 12)
        Me.xText.TabIndex = 8
        Me.xText.Tag = "报警显示   {0}"
        Me.xText.Text = "报警显示  "
        '
        'xBtnClose
        '
        Me.xBtnClose.BackColor = System.Drawing.SystemColors.Control
        Me.xBtnClose.Location = New System.Drawing.Point(252, 2)
        Me.xBtnClose.Name = "xBtnClose"
        Me.xBtnClose.Size = New System.Drawing.Size(75, 23)
        Me.xBtnClose.TabIndex = 7
        Me.xBtnClose.Tag = "DalnoLix.TankMonitor.Access.AlertView.Close"
        Me.xBtnClose.Text = "始终关闭"
        Me.xBtnClose.UseVisualStyleBackColor = False
        '
        'xButtonReply
        '
        Me.xButtonReply.BackColor = System.Drawing.SystemColors.Control
        Me.xButtonReply.Location = New System.Drawing.Point(89, 2)
        Me.xButtonReply.Name = "xButtonReply"
        Me.xButtonReply.Size = New System.Drawing.Size(75, 23)
        Me.xButtonReply.TabIndex = 6
        Me.xButtonReply.Tag = "DalnoLix.TankMonitor.Access.AlertView.Reply"
        Me.xButtonReply.Text = "处理报警"
        Me.xButtonReply.UseVisualStyleBackColor = False
        '
        'xStopSound
        '
        Me.xStopSound.BackColor = System.Drawing.SystemColors.Control
        Me.xStopSound.Location = New System.Drawing.Point(8, 2)
        Me.xStopSound.Name = "xStopSound"
        Me.xStopSound.Size = New System.Drawing.Size(75, 23)
        Me.xStopSound.TabIndex = 5
        Me.xStopSound.Tag = "DalnoLix.TankMonitor.Access.AlertView.StopSound"
        Me.xStopSound.Text = "消音"
        Me.xStopSound.UseVisualStyleBackColor = False
        '
        'xDataGridView1
        '
        Me.xDataGridView1.AllowUserToAddRows = False
        Me.xDataGridView1.AllowUserToDeleteRows = False
        Me.xDataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xDataGridView1.AutoGenerateColumns = False
        Me.xDataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnTime, Me.xColumnfAlertUpdateTime, Me.FObjectNameDataGridViewTextBoxColumn, Me.FAlertSubjectDataGridViewTextBoxColumn, Me.FAlertContentDataGridViewTextBoxColumn, Me.FAlertValueDataGridViewTextBoxColumn, Me.xColumnSetValue, Me.xColumnStatusText, Me.FReplyUserDataGridViewTextBoxColumn, Me.FreplyTimeDataGridViewTextBoxColumn, Me.FReplyContentDataGridViewTextBoxColumn, Me.FGIDDataGridViewTextBoxColumn, Me.FCurrentUserDataGridViewTextBoxColumn, Me.FBaseGIDDataGridViewTextBoxColumn, Me.FStatusDataGridViewTextBoxColumn, Me.FAlertSourceDataGridViewTextBoxColumn, Me.FAlertSystemDataGridViewTextBoxColumn, Me.FAlertTypeDataGridViewTextBoxColumn, Me.FObjectAddressDataGridViewTextBoxColumn})
        Me.xDataGridView1.DataSource = Me.xBindingSource1
        Me.xDataGridView1.Location = New System.Drawing.Point(0, 23)
        Me.xDataGridView1.Name = "xDataGridView1"
        Me.xDataGridView1.ReadOnly = True
        Me.xDataGridView1.RowTemplate.Height = 23
        Me.xDataGridView1.Size = New System.Drawing.Size(1292, 106)
        Me.xDataGridView1.TabIndex = 3
        '
        'xColumnTime
        '
        Me.xColumnTime.DataPropertyName = "fAlertTime"
        Me.xColumnTime.HeaderText = "最初报警时间"
        Me.xColumnTime.Name = "xColumnTime"
        Me.xColumnTime.ReadOnly = True
        Me.xColumnTime.Width = 110
        '
        'xColumnfAlertUpdateTime
        '
        Me.xColumnfAlertUpdateTime.DataPropertyName = "fAlertUpdateTime"
        Me.xColumnfAlertUpdateTime.HeaderText = "报警更新时间"
        Me.xColumnfAlertUpdateTime.Name = "xColumnfAlertUpdateTime"
        Me.xColumnfAlertUpdateTime.ReadOnly = True
        Me.xColumnfAlertUpdateTime.Width = 110
        '
        'FObjectNameDataGridViewTextBoxColumn
        '
        Me.FObjectNameDataGridViewTextBoxColumn.DataPropertyName = "fObjectName"
        Me.FObjectNameDataGridViewTextBoxColumn.HeaderText = "对像"
        Me.FObjectNameDataGridViewTextBoxColumn.Name = "FObjectNameDataGridViewTextBoxColumn"
        Me.FObjectNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FAlertSubjectDataGridViewTextBoxColumn
        '
        Me.FAlertSubjectDataGridViewTextBoxColumn.DataPropertyName = "fAlertSubject"
        Me.FAlertSubjectDataGridViewTextBoxColumn.HeaderText = "报警主题"
        Me.FAlertSubjectDataGridViewTextBoxColumn.Name = "FAlertSubjectDataGridViewTextBoxColumn"
        Me.FAlertSubjectDataGridViewTextBoxColumn.ReadOnly = True
        Me.FAlertSubjectDataGridViewTextBoxColumn.Width = 130
        '
        'FAlertContentDataGridViewTextBoxColumn
        '
        Me.FAlertContentDataGridViewTextBoxColumn.DataPropertyName = "fAlertContent"
        Me.FAlertContentDataGridViewTextBoxColumn.HeaderText = "内容"
        Me.FAlertContentDataGridViewTextBoxColumn.Name = "FAlertContentDataGridViewTextBoxColumn"
        Me.FAlertContentDataGridViewTextBoxColumn.ReadOnly = True
        Me.FAlertContentDataGridViewTextBoxColumn.Width = 180
        '
        'FAlertValueDataGridViewTextBoxColumn
        '
        Me.FAlertValueDataGridViewTextBoxColumn.DataPropertyName = "fAlertValue"
        DataGridViewCellStyle1.Format = "F2"
        Me.FAlertValueDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.FAlertValueDataGridViewTextBoxColumn.HeaderText = "报警值"
        Me.FAlertValueDataGridViewTextBoxColumn.Name = "FAlertValueDataGridViewTextBoxColumn"
        Me.FAlertValueDataGridViewTextBoxColumn.ReadOnly = True
        '
        'xColumnSetValue
        '
        Me.xColumnSetValue.HeaderText = "设定值"
        Me.xColumnSetValue.Name = "xColumnSetValue"
        Me.xColumnSetValue.ReadOnly = True
        '
        'xColumnStatusText
        '
        Me.xColumnStatusText.HeaderText = "状态"
        Me.xColumnStatusText.Name = "xColumnStatusText"
        Me.xColumnStatusText.ReadOnly = True
        '
        'FReplyUserDataGridViewTextBoxColumn
        '
        Me.FReplyUserDataGridViewTextBoxColumn.DataPropertyName = "fReplyUser"
        Me.FReplyUserDataGridViewTextBoxColumn.HeaderText = "处理人"
        Me.FReplyUserDataGridViewTextBoxColumn.Name = "FReplyUserDataGridViewTextBoxColumn"
        Me.FReplyUserDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FreplyTimeDataGridViewTextBoxColumn
        '
        Me.FreplyTimeDataGridViewTextBoxColumn.DataPropertyName = "freplyTime"
        Me.FreplyTimeDataGridViewTextBoxColumn.HeaderText = "处理时间"
        Me.FreplyTimeDataGridViewTextBoxColumn.Name = "FreplyTimeDataGridViewTextBoxColumn"
        Me.FreplyTimeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FReplyContentDataGridViewTextBoxColumn
        '
        Me.FReplyContentDataGridViewTextBoxColumn.DataPropertyName = "fReplyContent"
        Me.FReplyContentDataGridViewTextBoxColumn.HeaderText = "处理结果"
        Me.FReplyContentDataGridViewTextBoxColumn.Name = "FReplyContentDataGridViewTextBoxColumn"
        Me.FReplyContentDataGridViewTextBoxColumn.ReadOnly = True
        Me.FReplyContentDataGridViewTextBoxColumn.Width = 120
        '
        'FGIDDataGridViewTextBoxColumn
        '
        Me.FGIDDataGridViewTextBoxColumn.DataPropertyName = "fGID"
        Me.FGIDDataGridViewTextBoxColumn.HeaderText = "fGID"
        Me.FGIDDataGridViewTextBoxColumn.Name = "FGIDDataGridViewTextBoxColumn"
        Me.FGIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.FGIDDataGridViewTextBoxColumn.Visible = False
        '
        'FCurrentUserDataGridViewTextBoxColumn
        '
        Me.FCurrentUserDataGridViewTextBoxColumn.DataPropertyName = "fCurrentUser"
        Me.FCurrentUserDataGridViewTextBoxColumn.HeaderText = "fCurrentUser"
        Me.FCurrentUserDataGridViewTextBoxColumn.Name = "FCurrentUserDataGridViewTextBoxColumn"
        Me.FCurrentUserDataGridViewTextBoxColumn.ReadOnly = True
        Me.FCurrentUserDataGridViewTextBoxColumn.Visible = False
        '
        'FBaseGIDDataGridViewTextBoxColumn
        '
        Me.FBaseGIDDataGridViewTextBoxColumn.DataPropertyName = "fBaseGID"
        Me.FBaseGIDDataGridViewTextBoxColumn.HeaderText = "fBaseGID"
        Me.FBaseGIDDataGridViewTextBoxColumn.Name = "FBaseGIDDataGridViewTextBoxColumn"
        Me.FBaseGIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.FBaseGIDDataGridViewTextBoxColumn.Visible = False
        '
        'FStatusDataGridViewTextBoxColumn
        '
        Me.FStatusDataGridViewTextBoxColumn.DataPropertyName = "fStatus"
        Me.FStatusDataGridViewTextBoxColumn.HeaderText = "fStatus"
        Me.FStatusDataGridViewTextBoxColumn.Name = "FStatusDataGridViewTextBoxColumn"
        Me.FStatusDataGridViewTextBoxColumn.ReadOnly = True
        Me.FStatusDataGridViewTextBoxColumn.Visible = False
        '
        'FAlertSourceDataGridViewTextBoxColumn
        '
        Me.FAlertSourceDataGridViewTextBoxColumn.DataPropertyName = "fAlertSource"
        Me.FAlertSourceDataGridViewTextBoxColumn.HeaderText = "fAlertSource"
        Me.FAlertSourceDataGridViewTextBoxColumn.Name = "FAlertSourceDataGridViewTextBoxColumn"
        Me.FAlertSourceDataGridViewTextBoxColumn.ReadOnly = True
        Me.FAlertSourceDataGridViewTextBoxColumn.Visible = False
        '
        'FAlertSystemDataGridViewTextBoxColumn
        '
        Me.FAlertSystemDataGridViewTextBoxColumn.DataPropertyName = "fAlertSystem"
        Me.FAlertSystemDataGridViewTextBoxColumn.HeaderText = "fAlertSystem"
        Me.FAlertSystemDataGridViewTextBoxColumn.Name = "FAlertSystemDataGridViewTextBoxColumn"
        Me.FAlertSystemDataGridViewTextBoxColumn.ReadOnly = True
        Me.FAlertSystemDataGridViewTextBoxColumn.Visible = False
        '
        'FAlertTypeDataGridViewTextBoxColumn
        '
        Me.FAlertTypeDataGridViewTextBoxColumn.DataPropertyName = "fAlertType"
        Me.FAlertTypeDataGridViewTextBoxColumn.HeaderText = "fAlertType"
        Me.FAlertTypeDataGridViewTextBoxColumn.Name = "FAlertTypeDataGridViewTextBoxColumn"
        Me.FAlertTypeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FAlertTypeDataGridViewTextBoxColumn.Visible = False
        '
        'FObjectAddressDataGridViewTextBoxColumn
        '
        Me.FObjectAddressDataGridViewTextBoxColumn.DataPropertyName = "fObjectAddress"
        Me.FObjectAddressDataGridViewTextBoxColumn.HeaderText = "fObjectAddress"
        Me.FObjectAddressDataGridViewTextBoxColumn.Name = "FObjectAddressDataGridViewTextBoxColumn"
        Me.FObjectAddressDataGridViewTextBoxColumn.ReadOnly = True
        Me.FObjectAddressDataGridViewTextBoxColumn.Visible = False
        '
        'xBindingSource1
        '
        Me.xBindingSource1.DataSource = GetType(DalnoLix.TankMonitor.DataAlarm)
        '
        'xTimerCloseSound
        '
        Me.xTimerCloseSound.Interval = 500
        '
        'xTimerShowAlert
        '
        Me.xTimerShowAlert.Interval = 500
        '
        'FrmDataAlert2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1292, 130)
        Me.Controls.Add(Me.xPanel1)
        Me.Controls.Add(Me.xDataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(myResources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "FrmDataAlert2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "报警显示   {0}"
        Me.Text = "报警显示"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.LightSalmon
        Me.xPanel1.ResumeLayout(False)
        Me.xPanel1.PerformLayout()
        CType(Me.xDataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xDataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents xPanel1 As System.Windows.Forms.Panel
    Friend WithEvents xButtonReply As System.Windows.Forms.Button
    Friend WithEvents xStopSound As System.Windows.Forms.Button
    Friend WithEvents xBtnClose As System.Windows.Forms.Button
    Friend WithEvents xText As System.Windows.Forms.Label
    Friend WithEvents xBatchAccess As System.Windows.Forms.Button
    Friend WithEvents xTimerCloseSound As System.Windows.Forms.Timer
    Friend WithEvents xTempClose As System.Windows.Forms.Button
    Friend WithEvents xBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents xColumnTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnfAlertUpdateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FObjectNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAlertSubjectDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAlertContentDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAlertValueDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnSetValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnStatusText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FReplyUserDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FreplyTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FReplyContentDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FGIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FCurrentUserDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FBaseGIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FStatusDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAlertSourceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAlertSystemDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAlertTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FObjectAddressDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xTimerShowAlert As System.Windows.Forms.Timer
End Class

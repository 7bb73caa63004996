<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDataAlertSearch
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
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xBegin = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.xEnd = New System.Windows.Forms.DateTimePicker()
        Me.xButtonView = New System.Windows.Forms.Button()
        Me.xClose = New System.Windows.Forms.Button()
        Me.xPage = New DevComponents.DotNetBar.Controls.Slider()
        Me.xDataGridView1 = New System.Windows.Forms.DataGridView()
        Me.xColumnRowIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnfAlertUpdateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAlertSubjectDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FObjectNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnAlertTypeText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAlertContentDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAlertValueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnSetValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnStatusText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FReplyUserDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FreplyTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FReplyContentDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FGIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAlertEntityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FCurrentUserDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FBaseGIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FStatusDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.xDataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel1.Controls.Add(Me.xBegin)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label2)
        Me.FlowLayoutPanel1.Controls.Add(Me.xEnd)
        Me.FlowLayoutPanel1.Controls.Add(Me.xButtonView)
        Me.FlowLayoutPanel1.Controls.Add(Me.xClose)
        Me.FlowLayoutPanel1.Controls.Add(Me.xPage)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(1014, 32)
        Me.FlowLayoutPanel1.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "开始时间："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'xBegin
        '
        Me.xBegin.Location = New System.Drawing.Point(93, 3)
        Me.xBegin.Name = "xBegin"
        Me.xBegin.Size = New System.Drawing.Size(144, 21)
        Me.xBegin.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(243, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "结束时间："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'xEnd
        '
        Me.xEnd.Location = New System.Drawing.Point(329, 3)
        Me.xEnd.Name = "xEnd"
        Me.xEnd.Size = New System.Drawing.Size(136, 21)
        Me.xEnd.TabIndex = 3
        '
        'xButtonView
        '
        Me.xButtonView.Location = New System.Drawing.Point(471, 3)
        Me.xButtonView.Name = "xButtonView"
        Me.xButtonView.Size = New System.Drawing.Size(75, 23)
        Me.xButtonView.TabIndex = 4
        Me.xButtonView.Text = "查看"
        Me.xButtonView.UseVisualStyleBackColor = True
        '
        'xClose
        '
        Me.xClose.Location = New System.Drawing.Point(552, 3)
        Me.xClose.Name = "xClose"
        Me.xClose.Size = New System.Drawing.Size(75, 23)
        Me.xClose.TabIndex = 5
        Me.xClose.Text = "关闭"
        Me.xClose.UseVisualStyleBackColor = True
        '
        'xPage
        '
        '
        '
        '
        Me.xPage.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xPage.LabelWidth = 80
        Me.xPage.Location = New System.Drawing.Point(633, 3)
        Me.xPage.Name = "xPage"
        Me.xPage.Size = New System.Drawing.Size(250, 23)
        Me.xPage.TabIndex = 6
        Me.xPage.Text = "第1页 共1页"
        Me.xPage.Value = 0
        Me.xPage.Visible = False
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
        Me.xDataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnRowIndex, Me.xColumnTime, Me.xColumnfAlertUpdateTime, Me.FAlertSubjectDataGridViewTextBoxColumn, Me.FObjectNameDataGridViewTextBoxColumn, Me.xColumnAlertTypeText, Me.FAlertContentDataGridViewTextBoxColumn, Me.FAlertValueDataGridViewTextBoxColumn, Me.xColumnSetValue, Me.xColumnStatusText, Me.FReplyUserDataGridViewTextBoxColumn, Me.FreplyTimeDataGridViewTextBoxColumn, Me.FReplyContentDataGridViewTextBoxColumn, Me.FGIDDataGridViewTextBoxColumn, Me.FAlertEntityDataGridViewTextBoxColumn, Me.FCurrentUserDataGridViewTextBoxColumn, Me.FBaseGIDDataGridViewTextBoxColumn, Me.FStatusDataGridViewTextBoxColumn})
        Me.xDataGridView1.DataSource = Me.xBindingSource1
        Me.xDataGridView1.Location = New System.Drawing.Point(0, 30)
        Me.xDataGridView1.Name = "xDataGridView1"
        Me.xDataGridView1.ReadOnly = True
        Me.xDataGridView1.RowTemplate.Height = 23
        Me.xDataGridView1.Size = New System.Drawing.Size(1014, 425)
        Me.xDataGridView1.TabIndex = 3
        '
        'xColumnRowIndex
        '
        Me.xColumnRowIndex.DataPropertyName = "mRowIndex"
        Me.xColumnRowIndex.HeaderText = "顺序号"
        Me.xColumnRowIndex.Name = "xColumnRowIndex"
        Me.xColumnRowIndex.ReadOnly = True
        Me.xColumnRowIndex.Width = 70
        '
        'xColumnTime
        '
        Me.xColumnTime.DataPropertyName = "fAlertTime"
        Me.xColumnTime.HeaderText = "最初产生时间"
        Me.xColumnTime.Name = "xColumnTime"
        Me.xColumnTime.ReadOnly = True
        '
        'xColumnfAlertUpdateTime
        '
        Me.xColumnfAlertUpdateTime.DataPropertyName = "fAlertUpdateTime"
        Me.xColumnfAlertUpdateTime.HeaderText = "更新时间"
        Me.xColumnfAlertUpdateTime.Name = "xColumnfAlertUpdateTime"
        Me.xColumnfAlertUpdateTime.ReadOnly = True
        '
        'FAlertSubjectDataGridViewTextBoxColumn
        '
        Me.FAlertSubjectDataGridViewTextBoxColumn.DataPropertyName = "fAlertSubject"
        Me.FAlertSubjectDataGridViewTextBoxColumn.HeaderText = "主题"
        Me.FAlertSubjectDataGridViewTextBoxColumn.Name = "FAlertSubjectDataGridViewTextBoxColumn"
        Me.FAlertSubjectDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FObjectNameDataGridViewTextBoxColumn
        '
        Me.FObjectNameDataGridViewTextBoxColumn.DataPropertyName = "fObjectName"
        Me.FObjectNameDataGridViewTextBoxColumn.HeaderText = "对像"
        Me.FObjectNameDataGridViewTextBoxColumn.Name = "FObjectNameDataGridViewTextBoxColumn"
        Me.FObjectNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'xColumnAlertTypeText
        '
        Me.xColumnAlertTypeText.HeaderText = "报警类型"
        Me.xColumnAlertTypeText.Name = "xColumnAlertTypeText"
        Me.xColumnAlertTypeText.ReadOnly = True
        '
        'FAlertContentDataGridViewTextBoxColumn
        '
        Me.FAlertContentDataGridViewTextBoxColumn.DataPropertyName = "fAlertContent"
        Me.FAlertContentDataGridViewTextBoxColumn.HeaderText = "内容"
        Me.FAlertContentDataGridViewTextBoxColumn.Name = "FAlertContentDataGridViewTextBoxColumn"
        Me.FAlertContentDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FAlertValueDataGridViewTextBoxColumn
        '
        Me.FAlertValueDataGridViewTextBoxColumn.DataPropertyName = "fAlertValue"
        Me.FAlertValueDataGridViewTextBoxColumn.HeaderText = "报警值"
        Me.FAlertValueDataGridViewTextBoxColumn.Name = "FAlertValueDataGridViewTextBoxColumn"
        Me.FAlertValueDataGridViewTextBoxColumn.ReadOnly = True
        '
        'xColumnSetValue
        '
        Me.xColumnSetValue.HeaderText = "设置值"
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
        '
        'FGIDDataGridViewTextBoxColumn
        '
        Me.FGIDDataGridViewTextBoxColumn.DataPropertyName = "fGID"
        Me.FGIDDataGridViewTextBoxColumn.HeaderText = "fGID"
        Me.FGIDDataGridViewTextBoxColumn.Name = "FGIDDataGridViewTextBoxColumn"
        Me.FGIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.FGIDDataGridViewTextBoxColumn.Visible = False
        '
        'FAlertEntityDataGridViewTextBoxColumn
        '
        Me.FAlertEntityDataGridViewTextBoxColumn.DataPropertyName = "fAlertEntity"
        Me.FAlertEntityDataGridViewTextBoxColumn.HeaderText = "fAlertEntity"
        Me.FAlertEntityDataGridViewTextBoxColumn.Name = "FAlertEntityDataGridViewTextBoxColumn"
        Me.FAlertEntityDataGridViewTextBoxColumn.ReadOnly = True
        Me.FAlertEntityDataGridViewTextBoxColumn.Visible = False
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
        'xBindingSource1
        '
        Me.xBindingSource1.DataSource = GetType(DataAlarm)
        '
        'FrmDataAlertSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1014, 457)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.xDataGridView1)
        Me.DoubleBuffered = False
        Me.EnableGlass = False
        Me.MinimizeBox = False
        Me.Name = "FrmDataAlertSearch"
        Me.ShowIcon = False
        Me.Tag = "报警显示   {0}"
        Me.Text = "报警查询"
        Me.TopMost = True
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.xDataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xDataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents xBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xBegin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents xButtonView As System.Windows.Forms.Button
    Friend WithEvents xClose As System.Windows.Forms.Button
    Friend WithEvents xPage As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents xColumnRowIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnfAlertUpdateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAlertSubjectDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FObjectNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnAlertTypeText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAlertContentDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAlertValueDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnSetValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnStatusText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FReplyUserDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FreplyTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FReplyContentDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FGIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAlertEntityDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FCurrentUserDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FBaseGIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FStatusDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

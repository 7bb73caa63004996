<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLog
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents TreeView1 As System.Windows.Forms.TreeView

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLog))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.FLogIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FLogTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FLogModuleDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FLogTitleDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FLogUserDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FLogTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.xDataGridViewNotModify = New System.Windows.Forms.DataGridView()
        Me.ETSysLogDetailNotModifyValueBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.xDataGridViewModify = New System.Windows.Forms.DataGridView()
        Me.ETSysLogDetailModifyValueBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbtnPrint = New System.Windows.Forms.ToolStripButton()
        Me.tbtnExit = New System.Windows.Forms.ToolStripButton()
        Me.labHelp = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.mName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ODataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.xDataGridViewNotModify, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ETSysLogDetailNotModifyValueBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xDataGridViewModify, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ETSysLogDetailModifyValueBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.LabelEdit = True
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(268, 561)
        Me.TreeView1.TabIndex = 1
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FLogIDDataGridViewTextBoxColumn, Me.FLogTypeDataGridViewTextBoxColumn, Me.FLogModuleDataGridViewTextBoxColumn, Me.FLogTitleDataGridViewTextBoxColumn, Me.FLogUserDataGridViewTextBoxColumn, Me.FLogTimeDataGridViewTextBoxColumn})
        Me.DataGridView1.DataSource = Me.BindingSource1
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.DataGridView1.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(670, 555)
        Me.DataGridView1.TabIndex = 4
        '
        'FLogIDDataGridViewTextBoxColumn
        '
        Me.FLogIDDataGridViewTextBoxColumn.DataPropertyName = "fLogID"
        Me.FLogIDDataGridViewTextBoxColumn.HeaderText = "fLogID"
        Me.FLogIDDataGridViewTextBoxColumn.Name = "FLogIDDataGridViewTextBoxColumn"
        Me.FLogIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.FLogIDDataGridViewTextBoxColumn.Visible = False
        Me.FLogIDDataGridViewTextBoxColumn.Width = 47
        '
        'FLogTypeDataGridViewTextBoxColumn
        '
        Me.FLogTypeDataGridViewTextBoxColumn.DataPropertyName = "fLogType"
        Me.FLogTypeDataGridViewTextBoxColumn.HeaderText = "fLogType"
        Me.FLogTypeDataGridViewTextBoxColumn.Name = "FLogTypeDataGridViewTextBoxColumn"
        Me.FLogTypeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FLogTypeDataGridViewTextBoxColumn.Visible = False
        Me.FLogTypeDataGridViewTextBoxColumn.Width = 59
        '
        'FLogModuleDataGridViewTextBoxColumn
        '
        Me.FLogModuleDataGridViewTextBoxColumn.DataPropertyName = "fLogModule"
        Me.FLogModuleDataGridViewTextBoxColumn.HeaderText = "fLogModule"
        Me.FLogModuleDataGridViewTextBoxColumn.Name = "FLogModuleDataGridViewTextBoxColumn"
        Me.FLogModuleDataGridViewTextBoxColumn.ReadOnly = True
        Me.FLogModuleDataGridViewTextBoxColumn.Visible = False
        Me.FLogModuleDataGridViewTextBoxColumn.Width = 71
        '
        'FLogTitleDataGridViewTextBoxColumn
        '
        Me.FLogTitleDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.FLogTitleDataGridViewTextBoxColumn.DataPropertyName = "fLogTitle"
        Me.FLogTitleDataGridViewTextBoxColumn.HeaderText = "摘要"
        Me.FLogTitleDataGridViewTextBoxColumn.MinimumWidth = 100
        Me.FLogTitleDataGridViewTextBoxColumn.Name = "FLogTitleDataGridViewTextBoxColumn"
        Me.FLogTitleDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FLogUserDataGridViewTextBoxColumn
        '
        Me.FLogUserDataGridViewTextBoxColumn.DataPropertyName = "fLogUser"
        Me.FLogUserDataGridViewTextBoxColumn.HeaderText = "发起人"
        Me.FLogUserDataGridViewTextBoxColumn.MinimumWidth = 100
        Me.FLogUserDataGridViewTextBoxColumn.Name = "FLogUserDataGridViewTextBoxColumn"
        Me.FLogUserDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FLogTimeDataGridViewTextBoxColumn
        '
        Me.FLogTimeDataGridViewTextBoxColumn.DataPropertyName = "fLogTime"
        Me.FLogTimeDataGridViewTextBoxColumn.HeaderText = "发生时间"
        Me.FLogTimeDataGridViewTextBoxColumn.MinimumWidth = 100
        Me.FLogTimeDataGridViewTextBoxColumn.Name = "FLogTimeDataGridViewTextBoxColumn"
        Me.FLogTimeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'BindingSource1
        '
        Me.BindingSource1.DataSource = GetType(DalnoLix.ETSysLogs)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 25)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1239, 561)
        Me.SplitContainer1.SplitterDistance = 268
        Me.SplitContainer1.TabIndex = 6
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridView1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(967, 561)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.xDataGridViewNotModify)
        Me.Panel1.Controls.Add(Me.xDataGridViewModify)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(679, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(285, 555)
        Me.Panel1.TabIndex = 5
        '
        'xDataGridViewNotModify
        '
        Me.xDataGridViewNotModify.AllowUserToAddRows = False
        Me.xDataGridViewNotModify.AllowUserToDeleteRows = False
        Me.xDataGridViewNotModify.AutoGenerateColumns = False
        Me.xDataGridViewNotModify.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridViewNotModify.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.VDataGridViewTextBoxColumn})
        Me.xDataGridViewNotModify.DataSource = Me.ETSysLogDetailNotModifyValueBindingSource
        Me.xDataGridViewNotModify.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.xDataGridViewNotModify.Location = New System.Drawing.Point(0, 295)
        Me.xDataGridViewNotModify.Name = "xDataGridViewNotModify"
        Me.xDataGridViewNotModify.ReadOnly = True
        Me.xDataGridViewNotModify.RowHeadersVisible = False
        Me.xDataGridViewNotModify.RowTemplate.Height = 23
        Me.xDataGridViewNotModify.Size = New System.Drawing.Size(285, 260)
        Me.xDataGridViewNotModify.TabIndex = 1
        '
        'ETSysLogDetailNotModifyValueBindingSource
        '
        Me.ETSysLogDetailNotModifyValueBindingSource.DataSource = GetType(DalnoLix.ETSysLogDetailNotModifyValue)
        '
        'xDataGridViewModify
        '
        Me.xDataGridViewModify.AllowUserToAddRows = False
        Me.xDataGridViewModify.AllowUserToDeleteRows = False
        Me.xDataGridViewModify.AutoGenerateColumns = False
        Me.xDataGridViewModify.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridViewModify.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.mName, Me.ODataGridViewTextBoxColumn, Me.NDataGridViewTextBoxColumn})
        Me.xDataGridViewModify.DataSource = Me.ETSysLogDetailModifyValueBindingSource
        Me.xDataGridViewModify.Dock = System.Windows.Forms.DockStyle.Top
        Me.xDataGridViewModify.Location = New System.Drawing.Point(0, 0)
        Me.xDataGridViewModify.Name = "xDataGridViewModify"
        Me.xDataGridViewModify.ReadOnly = True
        Me.xDataGridViewModify.RowHeadersVisible = False
        Me.xDataGridViewModify.RowTemplate.Height = 23
        Me.xDataGridViewModify.Size = New System.Drawing.Size(285, 283)
        Me.xDataGridViewModify.TabIndex = 0
        '
        'ETSysLogDetailModifyValueBindingSource
        '
        Me.ETSysLogDetailModifyValueBindingSource.DataSource = GetType(DalnoLix.ETSysLogDetailModifyValue)
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(52, 22)
        Me.BindingNavigatorMoveFirstItem.Text = "首页"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(64, 22)
        Me.BindingNavigatorMovePreviousItem.Text = "上一页"
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(64, 22)
        Me.BindingNavigatorMoveNextItem.Text = "下一页"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(52, 22)
        Me.BindingNavigatorMoveLastItem.Text = "末页"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tbtnPrint
        '
        Me.tbtnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbtnPrint.Image = CType(resources.GetObject("tbtnPrint.Image"), System.Drawing.Image)
        Me.tbtnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnPrint.Name = "tbtnPrint"
        Me.tbtnPrint.Size = New System.Drawing.Size(48, 22)
        Me.tbtnPrint.Text = " 打 印 "
        Me.tbtnPrint.Visible = False
        '
        'tbtnExit
        '
        Me.tbtnExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbtnExit.Image = CType(resources.GetObject("tbtnExit.Image"), System.Drawing.Image)
        Me.tbtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnExit.Name = "tbtnExit"
        Me.tbtnExit.Size = New System.Drawing.Size(48, 22)
        Me.tbtnExit.Text = " 退 出 "
        '
        'labHelp
        '
        Me.labHelp.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.labHelp.ForeColor = System.Drawing.SystemColors.Highlight
        Me.labHelp.Name = "labHelp"
        Me.labHelp.Size = New System.Drawing.Size(56, 22)
        Me.labHelp.Text = "日志模块"
        Me.labHelp.ToolTipText = "帮助说明"
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.CountItem = Nothing
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.tbtnPrint, Me.tbtnExit, Me.labHelp})
        Me.BindingNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.BindingNavigator1.MoveFirstItem = Nothing
        Me.BindingNavigator1.MoveLastItem = Nothing
        Me.BindingNavigator1.MoveNextItem = Nothing
        Me.BindingNavigator1.MovePreviousItem = Nothing
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Nothing
        Me.BindingNavigator1.Size = New System.Drawing.Size(1239, 25)
        Me.BindingNavigator1.TabIndex = 5
        Me.BindingNavigator1.Text = "BindingNavigator1"
        '
        'mName
        '
        Me.mName.DataPropertyName = "mName"
        Me.mName.HeaderText = "字段名称"
        Me.mName.MinimumWidth = 50
        Me.mName.Name = "mName"
        Me.mName.ReadOnly = True
        Me.mName.Width = 90
        '
        'ODataGridViewTextBoxColumn
        '
        Me.ODataGridViewTextBoxColumn.DataPropertyName = "O"
        Me.ODataGridViewTextBoxColumn.HeaderText = "旧值"
        Me.ODataGridViewTextBoxColumn.MinimumWidth = 50
        Me.ODataGridViewTextBoxColumn.Name = "ODataGridViewTextBoxColumn"
        Me.ODataGridViewTextBoxColumn.ReadOnly = True
        Me.ODataGridViewTextBoxColumn.Width = 95
        '
        'NDataGridViewTextBoxColumn
        '
        Me.NDataGridViewTextBoxColumn.DataPropertyName = "N"
        Me.NDataGridViewTextBoxColumn.HeaderText = "新值"
        Me.NDataGridViewTextBoxColumn.MinimumWidth = 50
        Me.NDataGridViewTextBoxColumn.Name = "NDataGridViewTextBoxColumn"
        Me.NDataGridViewTextBoxColumn.ReadOnly = True
        Me.NDataGridViewTextBoxColumn.Width = 95
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "mName"
        Me.DataGridViewTextBoxColumn1.HeaderText = "字段名称"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'VDataGridViewTextBoxColumn
        '
        Me.VDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.VDataGridViewTextBoxColumn.DataPropertyName = "V"
        Me.VDataGridViewTextBoxColumn.HeaderText = "参考值"
        Me.VDataGridViewTextBoxColumn.MinimumWidth = 100
        Me.VDataGridViewTextBoxColumn.Name = "VDataGridViewTextBoxColumn"
        Me.VDataGridViewTextBoxColumn.ReadOnly = True
        '
        'frmLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1239, 586)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.BindingNavigator1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmLog"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "日志"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.xDataGridViewNotModify, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ETSysLogDetailNotModifyValueBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xDataGridViewModify, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ETSysLogDetailModifyValueBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents FLogIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FLogTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FLogModuleDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FLogTitleDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FLogUserDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FLogTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OriginalDataDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbtnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents labHelp As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigator1 As System.Windows.Forms.BindingNavigator
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents xDataGridViewModify As System.Windows.Forms.DataGridView
    Friend WithEvents ETSysLogDetailModifyValueBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents xDataGridViewNotModify As System.Windows.Forms.DataGridView
    Friend WithEvents ETSysLogDetailNotModifyValueBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ODataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCEntityOuterExtend
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.xDataGridView = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.xColumnTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnDele = New System.Windows.Forms.DataGridViewLinkColumn()
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xDataGridView
        '
        Me.xDataGridView.BackgroundColor = System.Drawing.SystemColors.Control
        Me.xDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnTitle, Me.xColumnValue, Me.xColumnDele})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.xDataGridView.DefaultCellStyle = DataGridViewCellStyle1
        Me.xDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridView.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.xDataGridView.Location = New System.Drawing.Point(0, 0)
        Me.xDataGridView.Name = "xDataGridView"
        Me.xDataGridView.RowTemplate.Height = 23
        Me.xDataGridView.Size = New System.Drawing.Size(313, 278)
        Me.xDataGridView.TabIndex = 0
        Me.xDataGridView.VirtualMode = True
        '
        'xColumnTitle
        '
        Me.xColumnTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnTitle.DataPropertyName = "mTitle"
        Me.xColumnTitle.FillWeight = 35.0!
        Me.xColumnTitle.HeaderText = "抬头"
        Me.xColumnTitle.MinimumWidth = 60
        Me.xColumnTitle.Name = "xColumnTitle"
        Me.xColumnTitle.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'xColumnValue
        '
        Me.xColumnValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnValue.DataPropertyName = "mValue"
        Me.xColumnValue.FillWeight = 55.0!
        Me.xColumnValue.HeaderText = "值"
        Me.xColumnValue.MinimumWidth = 80
        Me.xColumnValue.Name = "xColumnValue"
        '
        'xColumnDele
        '
        Me.xColumnDele.HeaderText = "删除"
        Me.xColumnDele.MinimumWidth = 10
        Me.xColumnDele.Name = "xColumnDele"
        Me.xColumnDele.ReadOnly = True
        Me.xColumnDele.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xColumnDele.Text = "Dele"
        Me.xColumnDele.TrackVisitedState = False
        Me.xColumnDele.Width = 50
        '
        'UCEntityOuterExtend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xDataGridView)
        Me.Name = "UCEntityOuterExtend"
        Me.Size = New System.Drawing.Size(313, 278)
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xDataGridView As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents xColumnTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnDele As System.Windows.Forms.DataGridViewLinkColumn

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCSelectSourceGauge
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.xDataGridView = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.xColumnField = New DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn()
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xDataGridView
        '
        Me.xDataGridView.AllowUserToAddRows = False
        Me.xDataGridView.AllowUserToDeleteRows = False
        Me.xDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnField})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.xDataGridView.DefaultCellStyle = DataGridViewCellStyle2
        Me.xDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridView.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.xDataGridView.Location = New System.Drawing.Point(0, 0)
        Me.xDataGridView.Name = "xDataGridView"
        Me.xDataGridView.RowTemplate.Height = 23
        Me.xDataGridView.Size = New System.Drawing.Size(536, 539)
        Me.xDataGridView.TabIndex = 0
        Me.xDataGridView.VirtualMode = True
        '
        'xColumnField
        '
        Me.xColumnField.HeaderText = "字段列表"
        Me.xColumnField.Name = "xColumnField"
        Me.xColumnField.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'UCSelectSourceGauge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.xDataGridView)
        Me.DoubleBuffered = True
        Me.Name = "UCSelectSourceGauge"
        Me.Size = New System.Drawing.Size(536, 539)
        Me.Tag = "DalnoLix.TankMonitor.Base.RealConfig.SourceConfig"
        CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xDataGridView As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents xColumnField As DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMGaugeView
    Inherits DevComponents.DotNetBar.Office2007Form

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.xDataGrid = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.xColumnLevel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnTmp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.xDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xDataGrid
        '
        Me.xDataGrid.AllowUserToAddRows = False
        Me.xDataGrid.AllowUserToDeleteRows = False
        Me.xDataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnLevel, Me.xColumnTmp})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.xDataGrid.DefaultCellStyle = DataGridViewCellStyle1
        Me.xDataGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGrid.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.xDataGrid.Location = New System.Drawing.Point(0, 0)
        Me.xDataGrid.Name = "xDataGrid"
        Me.xDataGrid.ReadOnly = True
        Me.xDataGrid.RowTemplate.Height = 23
        Me.xDataGrid.Size = New System.Drawing.Size(249, 113)
        Me.xDataGrid.TabIndex = 0
        Me.xDataGrid.VirtualMode = True
        '
        'xColumnLevel
        '
        Me.xColumnLevel.HeaderText = "液位(mm)"
        Me.xColumnLevel.Name = "xColumnLevel"
        Me.xColumnLevel.ReadOnly = True
        '
        'xColumnTmp
        '
        Me.xColumnTmp.HeaderText = "温度"
        Me.xColumnTmp.Name = "xColumnTmp"
        Me.xColumnTmp.ReadOnly = True
        '
        'FMGaugeView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(249, 113)
        Me.Controls.Add(Me.xDataGrid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMGaugeView"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "仪表数据察看"
        CType(Me.xDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xDataGrid As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents xColumnLevel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnTmp As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

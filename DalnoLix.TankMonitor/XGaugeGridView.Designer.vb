<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XGaugeGridView
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.xDataGridView1 = New System.Windows.Forms.DataGridView()
        Me.xColumnMeterAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnName = New DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn()
        Me.xColumnTankName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnClass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnGaugeType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnDuty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnHide = New DevComponents.DotNetBar.Controls.DataGridViewCheckBoxXColumn()
        Me.xColumnStatusText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xColumnRemark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.xDataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xDataGridView1
        '
        Me.xDataGridView1.AllowUserToAddRows = False
        Me.xDataGridView1.AllowUserToDeleteRows = False
        Me.xDataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.xDataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnMeterAddress, Me.xColumnName, Me.xColumnTankName, Me.xColumnClass, Me.xColumnGaugeType, Me.xColumnDuty, Me.xColumnHide, Me.xColumnStatusText, Me.xColumnRemark})
        Me.xDataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xDataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.xDataGridView1.Name = "xDataGridView1"
        Me.xDataGridView1.ReadOnly = True
        Me.xDataGridView1.RowTemplate.Height = 23
        Me.xDataGridView1.Size = New System.Drawing.Size(895, 346)
        Me.xDataGridView1.TabIndex = 1
        Me.xDataGridView1.VirtualMode = True
        '
        'xColumnMeterAddress
        '
        Me.xColumnMeterAddress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnMeterAddress.FillWeight = 12.0!
        Me.xColumnMeterAddress.HeaderText = "仪表地址"
        Me.xColumnMeterAddress.Name = "xColumnMeterAddress"
        Me.xColumnMeterAddress.ReadOnly = True
        '
        'xColumnName
        '
        Me.xColumnName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnName.DataPropertyName = "fGaugeName"
        Me.xColumnName.FillWeight = 14.0!
        Me.xColumnName.HeaderText = "仪表名称"
        Me.xColumnName.Name = "xColumnName"
        Me.xColumnName.ReadOnly = True
        '
        'xColumnTankName
        '
        Me.xColumnTankName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnTankName.FillWeight = 13.0!
        Me.xColumnTankName.HeaderText = "罐名"
        Me.xColumnTankName.Name = "xColumnTankName"
        Me.xColumnTankName.ReadOnly = True
        '
        'xColumnClass
        '
        Me.xColumnClass.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnClass.FillWeight = 14.0!
        Me.xColumnClass.HeaderText = "仪表类型"
        Me.xColumnClass.Name = "xColumnClass"
        Me.xColumnClass.ReadOnly = True
        '
        'xColumnGaugeType
        '
        Me.xColumnGaugeType.HeaderText = "fGaugeType"
        Me.xColumnGaugeType.Name = "xColumnGaugeType"
        Me.xColumnGaugeType.ReadOnly = True
        Me.xColumnGaugeType.Visible = False
        '
        'xColumnDuty
        '
        Me.xColumnDuty.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle1.Format = "EMGaugeDuty"
        Me.xColumnDuty.DefaultCellStyle = DataGridViewCellStyle1
        Me.xColumnDuty.FillWeight = 13.0!
        Me.xColumnDuty.HeaderText = "仪表职责"
        Me.xColumnDuty.Name = "xColumnDuty"
        Me.xColumnDuty.ReadOnly = True
        '
        'xColumnHide
        '
        Me.xColumnHide.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnHide.Checked = True
        Me.xColumnHide.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.xColumnHide.CheckValue = "N"
        Me.xColumnHide.FillWeight = 10.0!
        Me.xColumnHide.HeaderText = "隐藏仪表"
        Me.xColumnHide.Name = "xColumnHide"
        Me.xColumnHide.ReadOnly = True
        Me.xColumnHide.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xColumnHide.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'xColumnStatusText
        '
        Me.xColumnStatusText.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnStatusText.FillWeight = 12.0!
        Me.xColumnStatusText.HeaderText = "状态"
        Me.xColumnStatusText.Name = "xColumnStatusText"
        Me.xColumnStatusText.ReadOnly = True
        '
        'xColumnRemark
        '
        Me.xColumnRemark.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnRemark.DataPropertyName = "mRemark"
        Me.xColumnRemark.FillWeight = 13.0!
        Me.xColumnRemark.HeaderText = "备注"
        Me.xColumnRemark.Name = "xColumnRemark"
        Me.xColumnRemark.ReadOnly = True
        '
        'XGaugeGridView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xDataGridView1)
        Me.Name = "XGaugeGridView"
        Me.Size = New System.Drawing.Size(895, 346)
        CType(Me.xDataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xDataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents xColumnMeterAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnName As DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn
    Friend WithEvents xColumnTankName As DataGridViewTextBoxColumn
    Friend WithEvents xColumnClass As DataGridViewTextBoxColumn
    Friend WithEvents xColumnGaugeType As DataGridViewTextBoxColumn
    Friend WithEvents xColumnDuty As DataGridViewTextBoxColumn
    Friend WithEvents xColumnHide As DevComponents.DotNetBar.Controls.DataGridViewCheckBoxXColumn
    Friend WithEvents xColumnStatusText As DataGridViewTextBoxColumn
    Friend WithEvents xColumnRemark As DataGridViewTextBoxColumn
End Class

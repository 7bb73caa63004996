<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCOptionAddIns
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
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.dsAssembly = New DalnoLix.Main.ExtendAssembly()
        Me.ColumnSelect = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.AssemblyProductDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AssemblyVersionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AssemblyDescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AssemblyTitleDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AssemblyFileDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsAssembly, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnSelect, Me.AssemblyProductDataGridViewTextBoxColumn, Me.AssemblyVersionDataGridViewTextBoxColumn, Me.AssemblyDescriptionDataGridViewTextBoxColumn, Me.AssemblyTitleDataGridViewTextBoxColumn, Me.AssemblyFileDataGridViewTextBoxColumn})
        Me.DataGridView1.DataMember = "AssemblyInfo"
        Me.DataGridView1.DataSource = Me.dsAssembly
        Me.DataGridView1.Location = New System.Drawing.Point(3, 0)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(494, 298)
        Me.DataGridView1.TabIndex = 4
        '
        'dsAssembly
        '
        Me.dsAssembly.DataSetName = "ExtendAssembly"
        Me.dsAssembly.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ColumnSelect
        '
        Me.ColumnSelect.DataPropertyName = "Used"
        Me.ColumnSelect.FalseValue = "False"
        Me.ColumnSelect.HeaderText = "启用"
        Me.ColumnSelect.Name = "ColumnSelect"
        Me.ColumnSelect.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnSelect.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColumnSelect.TrueValue = "True"
        Me.ColumnSelect.Width = 80
        '
        'AssemblyProductDataGridViewTextBoxColumn
        '
        Me.AssemblyProductDataGridViewTextBoxColumn.DataPropertyName = "AssemblyProduct"
        Me.AssemblyProductDataGridViewTextBoxColumn.HeaderText = "模块名称"
        Me.AssemblyProductDataGridViewTextBoxColumn.Name = "AssemblyProductDataGridViewTextBoxColumn"
        Me.AssemblyProductDataGridViewTextBoxColumn.Width = 150
        '
        'AssemblyVersionDataGridViewTextBoxColumn
        '
        Me.AssemblyVersionDataGridViewTextBoxColumn.DataPropertyName = "AssemblyVersion"
        Me.AssemblyVersionDataGridViewTextBoxColumn.HeaderText = "模块版本号"
        Me.AssemblyVersionDataGridViewTextBoxColumn.Name = "AssemblyVersionDataGridViewTextBoxColumn"
        '
        'AssemblyDescriptionDataGridViewTextBoxColumn
        '
        Me.AssemblyDescriptionDataGridViewTextBoxColumn.DataPropertyName = "AssemblyDescription"
        Me.AssemblyDescriptionDataGridViewTextBoxColumn.HeaderText = "模块描述"
        Me.AssemblyDescriptionDataGridViewTextBoxColumn.Name = "AssemblyDescriptionDataGridViewTextBoxColumn"
        Me.AssemblyDescriptionDataGridViewTextBoxColumn.Width = 200
        '
        'AssemblyTitleDataGridViewTextBoxColumn
        '
        Me.AssemblyTitleDataGridViewTextBoxColumn.DataPropertyName = "AssemblyTitle"
        Me.AssemblyTitleDataGridViewTextBoxColumn.HeaderText = "发布者"
        Me.AssemblyTitleDataGridViewTextBoxColumn.Name = "AssemblyTitleDataGridViewTextBoxColumn"
        Me.AssemblyTitleDataGridViewTextBoxColumn.Width = 150
        '
        'AssemblyFileDataGridViewTextBoxColumn
        '
        Me.AssemblyFileDataGridViewTextBoxColumn.DataPropertyName = "AssemblyFile"
        Me.AssemblyFileDataGridViewTextBoxColumn.HeaderText = "完整名称"
        Me.AssemblyFileDataGridViewTextBoxColumn.Name = "AssemblyFileDataGridViewTextBoxColumn"
        Me.AssemblyFileDataGridViewTextBoxColumn.Visible = False
        Me.AssemblyFileDataGridViewTextBoxColumn.Width = 350
        '
        'UCOptionAddIns
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "UCOptionAddIns"
        Me.Size = New System.Drawing.Size(500, 300)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsAssembly, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents dsAssembly As DalnoLix.Main.ExtendAssembly
    Friend WithEvents ColumnSelect As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents AssemblyProductDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AssemblyVersionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AssemblyDescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AssemblyTitleDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AssemblyFileDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn

End Class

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCOptionAddIns))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.xBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.xColumnEnable = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.MNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MDescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MVersionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPublisherDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MFilePathDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xColumnEnable, Me.MNameDataGridViewTextBoxColumn, Me.MDescriptionDataGridViewTextBoxColumn, Me.MVersionDataGridViewTextBoxColumn, Me.MPublisherDataGridViewTextBoxColumn, Me.MFilePathDataGridViewTextBoxColumn})
        Me.DataGridView1.DataSource = Me.xBindingSource
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'xBindingSource
        '
        Me.xBindingSource.DataSource = GetType(DalnoLix.Main.PluginManagerItem)
        '
        'xColumnEnable
        '
        Me.xColumnEnable.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.xColumnEnable.DataPropertyName = "mEnable"
        Me.xColumnEnable.FalseValue = "False"
        Me.xColumnEnable.FillWeight = 10.0!
        resources.ApplyResources(Me.xColumnEnable, "xColumnEnable")
        Me.xColumnEnable.Name = "xColumnEnable"
        Me.xColumnEnable.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xColumnEnable.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xColumnEnable.TrueValue = "True"
        '
        'MNameDataGridViewTextBoxColumn
        '
        Me.MNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.MNameDataGridViewTextBoxColumn.DataPropertyName = "mName"
        Me.MNameDataGridViewTextBoxColumn.FillWeight = 20.0!
        resources.ApplyResources(Me.MNameDataGridViewTextBoxColumn, "MNameDataGridViewTextBoxColumn")
        Me.MNameDataGridViewTextBoxColumn.Name = "MNameDataGridViewTextBoxColumn"
        Me.MNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'MDescriptionDataGridViewTextBoxColumn
        '
        Me.MDescriptionDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.MDescriptionDataGridViewTextBoxColumn.DataPropertyName = "mDescription"
        Me.MDescriptionDataGridViewTextBoxColumn.FillWeight = 30.0!
        resources.ApplyResources(Me.MDescriptionDataGridViewTextBoxColumn, "MDescriptionDataGridViewTextBoxColumn")
        Me.MDescriptionDataGridViewTextBoxColumn.Name = "MDescriptionDataGridViewTextBoxColumn"
        Me.MDescriptionDataGridViewTextBoxColumn.ReadOnly = True
        '
        'MVersionDataGridViewTextBoxColumn
        '
        Me.MVersionDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.MVersionDataGridViewTextBoxColumn.DataPropertyName = "mVersion"
        Me.MVersionDataGridViewTextBoxColumn.FillWeight = 15.0!
        resources.ApplyResources(Me.MVersionDataGridViewTextBoxColumn, "MVersionDataGridViewTextBoxColumn")
        Me.MVersionDataGridViewTextBoxColumn.Name = "MVersionDataGridViewTextBoxColumn"
        Me.MVersionDataGridViewTextBoxColumn.ReadOnly = True
        '
        'MPublisherDataGridViewTextBoxColumn
        '
        Me.MPublisherDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.MPublisherDataGridViewTextBoxColumn.DataPropertyName = "mPublisher"
        Me.MPublisherDataGridViewTextBoxColumn.FillWeight = 15.0!
        resources.ApplyResources(Me.MPublisherDataGridViewTextBoxColumn, "MPublisherDataGridViewTextBoxColumn")
        Me.MPublisherDataGridViewTextBoxColumn.Name = "MPublisherDataGridViewTextBoxColumn"
        Me.MPublisherDataGridViewTextBoxColumn.ReadOnly = True
        '
        'MFilePathDataGridViewTextBoxColumn
        '
        Me.MFilePathDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.MFilePathDataGridViewTextBoxColumn.DataPropertyName = "mFilePath"
        Me.MFilePathDataGridViewTextBoxColumn.FillWeight = 10.0!
        resources.ApplyResources(Me.MFilePathDataGridViewTextBoxColumn, "MFilePathDataGridViewTextBoxColumn")
        Me.MFilePathDataGridViewTextBoxColumn.Name = "MFilePathDataGridViewTextBoxColumn"
        Me.MFilePathDataGridViewTextBoxColumn.ReadOnly = True
        '
        'UCOptionAddIns
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "UCOptionAddIns"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents xBindingSource As BindingSource
    Friend WithEvents xColumnEnable As DataGridViewCheckBoxColumn
    Friend WithEvents MNameDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents MDescriptionDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents MVersionDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents MPublisherDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents MFilePathDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCEnrafCommandConfig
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
    Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Me.xDataGridView = New DevComponents.DotNetBar.Controls.DataGridViewX()
    Me.EnrafCommandBindingSource = New System.Windows.Forms.BindingSource(Me.components)
    Me.xBar = New DevComponents.DotNetBar.Bar()
    Me.xHelp = New DevComponents.DotNetBar.LabelItem()
    Me.xSaveDefault = New DevComponents.DotNetBar.ButtonItem()
    Me.xLoadDefault = New DevComponents.DotNetBar.ButtonItem()
    Me.MCommandColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.mRunContinuously = New System.Windows.Forms.DataGridViewCheckBoxColumn()
    Me.mRunAfterColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
    Me.MIntervalDataGridViewTextBoxColumn = New DevComponents.DotNetBar.Controls.DataGridViewIntegerInputColumn()
    CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.EnrafCommandBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.xBar, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'xDataGridView
    '
    Me.xDataGridView.AutoGenerateColumns = False
    Me.xDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.xDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MCommandColumn, Me.mRunContinuously, Me.mRunAfterColumn, Me.MIntervalDataGridViewTextBoxColumn})
    Me.xDataGridView.DataSource = Me.EnrafCommandBindingSource
    DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.xDataGridView.DefaultCellStyle = DataGridViewCellStyle3
    Me.xDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
    Me.xDataGridView.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
    Me.xDataGridView.Location = New System.Drawing.Point(0, 0)
    Me.xDataGridView.Name = "xDataGridView"
    Me.xDataGridView.RowTemplate.Height = 23
    Me.xDataGridView.Size = New System.Drawing.Size(446, 248)
    Me.xDataGridView.TabIndex = 0
    '
    'EnrafCommandBindingSource
    '
    Me.EnrafCommandBindingSource.AllowNew = True
    Me.EnrafCommandBindingSource.DataSource = GetType(DalnoLix.Entity.EnrafCommand)
    '
    'xBar
    '
    Me.xBar.AntiAlias = True
    Me.xBar.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.xBar.Font = New System.Drawing.Font("微软雅黑", 9.0!)
    Me.xBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xHelp, Me.xSaveDefault, Me.xLoadDefault})
    Me.xBar.Location = New System.Drawing.Point(0, 248)
    Me.xBar.Name = "xBar"
    Me.xBar.Size = New System.Drawing.Size(446, 27)
    Me.xBar.Stretch = True
    Me.xBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
    Me.xBar.TabIndex = 1
    Me.xBar.TabStop = False
    Me.xBar.Text = "xBar"
    '
    'xHelp
    '
    Me.xHelp.Name = "xHelp"
    Me.xHelp.Stretch = True
    '
    'xSaveDefault
    '
    Me.xSaveDefault.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.xSaveDefault.Name = "xSaveDefault"
    Me.xSaveDefault.Text = "存为默认"
    '
    'xLoadDefault
    '
    Me.xLoadDefault.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.xLoadDefault.Name = "xLoadDefault"
    Me.xLoadDefault.Text = "导入默认"
    '
    'MCommandColumn
    '
    Me.MCommandColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    Me.MCommandColumn.DataPropertyName = "mCommand"
    Me.MCommandColumn.HeaderText = "命令"
    Me.MCommandColumn.Name = "MCommandColumn"
    '
    'mRunContinuously
    '
    Me.mRunContinuously.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    Me.mRunContinuously.DataPropertyName = "mRunContinuously"
    Me.mRunContinuously.HeaderText = "是否跟随命令"
    Me.mRunContinuously.Name = "mRunContinuously"
    '
    'mRunAfterColumn
    '
    Me.mRunAfterColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    Me.mRunAfterColumn.DataPropertyName = "mRunAfter"
    Me.mRunAfterColumn.HeaderText = "跟随此命令"
    Me.mRunAfterColumn.Name = "mRunAfterColumn"
    Me.mRunAfterColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    Me.mRunAfterColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
    '
    'MIntervalDataGridViewTextBoxColumn
    '
    Me.MIntervalDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    '
    '
    '
    Me.MIntervalDataGridViewTextBoxColumn.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
    Me.MIntervalDataGridViewTextBoxColumn.BackgroundStyle.Class = "DataGridViewNumericBorder"
    Me.MIntervalDataGridViewTextBoxColumn.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.MIntervalDataGridViewTextBoxColumn.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
    Me.MIntervalDataGridViewTextBoxColumn.DataPropertyName = "mInterval"
    Me.MIntervalDataGridViewTextBoxColumn.HeaderText = "执行周期间隔"
    Me.MIntervalDataGridViewTextBoxColumn.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
    Me.MIntervalDataGridViewTextBoxColumn.MaxValue = 100
    Me.MIntervalDataGridViewTextBoxColumn.MinimumWidth = 50
    Me.MIntervalDataGridViewTextBoxColumn.MinValue = 1
    Me.MIntervalDataGridViewTextBoxColumn.Name = "MIntervalDataGridViewTextBoxColumn"
    Me.MIntervalDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    Me.MIntervalDataGridViewTextBoxColumn.ShowUpDown = True
    '
    'UCEnrafCommandConfig
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.xDataGridView)
    Me.Controls.Add(Me.xBar)
    Me.Name = "UCEnrafCommandConfig"
    Me.Size = New System.Drawing.Size(446, 275)
    CType(Me.xDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.EnrafCommandBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.xBar, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents xDataGridView As DevComponents.DotNetBar.Controls.DataGridViewX
  Friend WithEvents EnrafCommandBindingSource As System.Windows.Forms.BindingSource
  Friend WithEvents xBar As DevComponents.DotNetBar.Bar
  Friend WithEvents xHelp As DevComponents.DotNetBar.LabelItem
  Friend WithEvents xSaveDefault As DevComponents.DotNetBar.ButtonItem
  Friend WithEvents xLoadDefault As DevComponents.DotNetBar.ButtonItem
  Friend WithEvents MCommandColumn As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents mRunContinuously As System.Windows.Forms.DataGridViewCheckBoxColumn
  Friend WithEvents mRunAfterColumn As System.Windows.Forms.DataGridViewComboBoxColumn
  Friend WithEvents MIntervalDataGridViewTextBoxColumn As DevComponents.DotNetBar.Controls.DataGridViewIntegerInputColumn

End Class

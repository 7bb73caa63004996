<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDepart
	Inherits DevComponents.DotNetBar.OfficeForm

	'Form 重写 Dispose，以清理组件列表。
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Windows 窗体设计器所必需的
	Private components As System.ComponentModel.IContainer

	'注意: 以下过程是 Windows 窗体设计器所必需的
	'可以使用 Windows 窗体设计器修改它。  
	'不要使用代码编辑器修改它。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
		Me.xDataGridView1 = New System.Windows.Forms.DataGridView()
		Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
		Me.xAdd = New System.Windows.Forms.ToolStripButton()
		Me.xUpdate = New System.Windows.Forms.ToolStripButton()
		Me.xDelete = New System.Windows.Forms.ToolStripButton()
		Me.xRight = New System.Windows.Forms.ToolStripButton()
		Me.FDeptNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.FContactNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.FPhoneDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.FStateTextDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.FRemarkDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.xBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
		Me.ToolStripContainer1.ContentPanel.SuspendLayout()
		Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
		Me.ToolStripContainer1.SuspendLayout()
		CType(Me.xDataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ToolStrip1.SuspendLayout()
		CType(Me.xBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ToolStripContainer1
		'
		Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.xDataGridView1)
		Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(722, 360)
		Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
		Me.ToolStripContainer1.Name = "ToolStripContainer1"
		Me.ToolStripContainer1.Size = New System.Drawing.Size(722, 385)
		Me.ToolStripContainer1.TabIndex = 0
		Me.ToolStripContainer1.Text = "ToolStripContainer1"
		'
		'ToolStripContainer1.TopToolStripPanel
		'
		Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
		'
		'xDataGridView1
		'
		Me.xDataGridView1.AllowUserToAddRows = False
		Me.xDataGridView1.AllowUserToDeleteRows = False
		Me.xDataGridView1.AutoGenerateColumns = False
		Me.xDataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.xDataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FDeptNameDataGridViewTextBoxColumn, Me.FContactNameDataGridViewTextBoxColumn, Me.FPhoneDataGridViewTextBoxColumn, Me.FStateTextDataGridViewTextBoxColumn, Me.FRemarkDataGridViewTextBoxColumn})
		Me.xDataGridView1.DataSource = Me.xBindingSource1
		Me.xDataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.xDataGridView1.Location = New System.Drawing.Point(0, 0)
		Me.xDataGridView1.Name = "xDataGridView1"
		Me.xDataGridView1.ReadOnly = True
		Me.xDataGridView1.RowTemplate.Height = 23
		Me.xDataGridView1.Size = New System.Drawing.Size(722, 360)
		Me.xDataGridView1.TabIndex = 0
		'
		'ToolStrip1
		'
		Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xAdd, Me.xUpdate, Me.xDelete, Me.xRight})
		Me.ToolStrip1.Location = New System.Drawing.Point(3, 0)
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.ToolStrip1.Size = New System.Drawing.Size(275, 25)
		Me.ToolStrip1.TabIndex = 0
		'
		'xAdd
		'
		Me.xAdd.Image = My.Resources.Resources.ImgAdd
		Me.xAdd.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.xAdd.Name = "xAdd"
		Me.xAdd.Size = New System.Drawing.Size(52, 22)
		Me.xAdd.Tag = "DalnoLix.Main.Config.UserGroup.Add"
		Me.xAdd.Text = "添加"
		'
		'xUpdate
		'
		Me.xUpdate.Image = My.Resources.Resources.ImgModify
		Me.xUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.xUpdate.Name = "xUpdate"
		Me.xUpdate.Size = New System.Drawing.Size(52, 22)
		Me.xUpdate.Tag = "DalnoLix.Main.Config.UserGroup.Update"
		Me.xUpdate.Text = "修改"
		'
		'xDelete
		'
		Me.xDelete.Image = My.Resources.Resources.ImgDelete
		Me.xDelete.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.xDelete.Name = "xDelete"
		Me.xDelete.Size = New System.Drawing.Size(52, 22)
		Me.xDelete.Tag = "DalnoLix.Main.Config.UserGroup.Delete"
		Me.xDelete.Text = "删除"
		Me.xDelete.ToolTipText = "删除,只有状态为停止使用才能删除"
		'
		'xRight
		'
		Me.xRight.Image = My.Resources.Resources.ImgRight
		Me.xRight.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.xRight.Name = "xRight"
		Me.xRight.Size = New System.Drawing.Size(76, 22)
		Me.xRight.Tag = "DalnoLix.Main.Config.UserGroup.Right"
		Me.xRight.Text = "权限设置"
		'
		'FDeptNameDataGridViewTextBoxColumn
		'
		Me.FDeptNameDataGridViewTextBoxColumn.DataPropertyName = "fDeptName"
		Me.FDeptNameDataGridViewTextBoxColumn.HeaderText = "岗位名称"
		Me.FDeptNameDataGridViewTextBoxColumn.Name = "FDeptNameDataGridViewTextBoxColumn"
		Me.FDeptNameDataGridViewTextBoxColumn.ReadOnly = True
		Me.FDeptNameDataGridViewTextBoxColumn.Width = 150
		'
		'FContactNameDataGridViewTextBoxColumn
		'
		Me.FContactNameDataGridViewTextBoxColumn.DataPropertyName = "fContactName"
		Me.FContactNameDataGridViewTextBoxColumn.HeaderText = "联系人"
		Me.FContactNameDataGridViewTextBoxColumn.Name = "FContactNameDataGridViewTextBoxColumn"
		Me.FContactNameDataGridViewTextBoxColumn.ReadOnly = True
		'
		'FPhoneDataGridViewTextBoxColumn
		'
		Me.FPhoneDataGridViewTextBoxColumn.DataPropertyName = "fPhone"
		Me.FPhoneDataGridViewTextBoxColumn.HeaderText = "手机号码"
		Me.FPhoneDataGridViewTextBoxColumn.Name = "FPhoneDataGridViewTextBoxColumn"
		Me.FPhoneDataGridViewTextBoxColumn.ReadOnly = True
		Me.FPhoneDataGridViewTextBoxColumn.Width = 120
		'
		'FStateTextDataGridViewTextBoxColumn
		'
		Me.FStateTextDataGridViewTextBoxColumn.DataPropertyName = "fStateText"
		Me.FStateTextDataGridViewTextBoxColumn.HeaderText = "状态"
		Me.FStateTextDataGridViewTextBoxColumn.Name = "FStateTextDataGridViewTextBoxColumn"
		Me.FStateTextDataGridViewTextBoxColumn.ReadOnly = True
		'
		'FRemarkDataGridViewTextBoxColumn
		'
		Me.FRemarkDataGridViewTextBoxColumn.DataPropertyName = "fRemark"
		Me.FRemarkDataGridViewTextBoxColumn.HeaderText = "备注"
		Me.FRemarkDataGridViewTextBoxColumn.Name = "FRemarkDataGridViewTextBoxColumn"
		Me.FRemarkDataGridViewTextBoxColumn.ReadOnly = True
		Me.FRemarkDataGridViewTextBoxColumn.Width = 200
		'
		'xBindingSource1
		'
		Me.xBindingSource1.DataSource = GetType(Department)
		'
		'FrmDepart
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(722, 385)
		Me.Controls.Add(Me.ToolStripContainer1)
		Me.EnableGlass = False
		Me.Name = "FrmDepart"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "岗位基础数据"
		Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
		Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
		Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
		Me.ToolStripContainer1.ResumeLayout(False)
		Me.ToolStripContainer1.PerformLayout()
		CType(Me.xDataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ToolStrip1.ResumeLayout(False)
		Me.ToolStrip1.PerformLayout()
		CType(Me.xBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents StateID As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
	Friend WithEvents xDataGridView1 As System.Windows.Forms.DataGridView
	Friend WithEvents xBindingSource1 As System.Windows.Forms.BindingSource
	Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
	Friend WithEvents xAdd As System.Windows.Forms.ToolStripButton
	Friend WithEvents xUpdate As System.Windows.Forms.ToolStripButton
	Friend WithEvents xDelete As System.Windows.Forms.ToolStripButton
	Friend WithEvents xRight As System.Windows.Forms.ToolStripButton
	Friend WithEvents FDeptNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents FContactNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents FPhoneDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents FStateTextDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents FRemarkDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMeterConfig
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMeterConfig))
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.xStatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.xLabHelp = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.xTreeView1 = New System.Windows.Forms.TreeView()
        Me.xImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.xSingleView1 = New DalnoLix.TankMonitor.XGaugeSingleView()
        Me.xGridView1 = New DalnoLix.TankMonitor.XGaugeGridView()
        Me.xToolStripMain = New System.Windows.Forms.ToolStrip()
        Me.xButtonAdd = New System.Windows.Forms.ToolStripButton()
        Me.xAddCopy = New System.Windows.Forms.ToolStripButton()
        Me.xButtonModify = New System.Windows.Forms.ToolStripButton()
        Me.xButtonDelete = New System.Windows.Forms.ToolStripButton()
        Me.xButtonMore = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.xStatusStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.xToolStripMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.xStatusStrip1)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.SplitContainer1)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(858, 544)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(858, 591)
        Me.ToolStripContainer1.TabIndex = 0
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.xToolStripMain)
        '
        'xStatusStrip1
        '
        Me.xStatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.xStatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.xLabHelp})
        Me.xStatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.xStatusStrip1.Name = "xStatusStrip1"
        Me.xStatusStrip1.Size = New System.Drawing.Size(858, 22)
        Me.xStatusStrip1.TabIndex = 0
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel1.Text = "帮助信息："
        '
        'xLabHelp
        '
        Me.xLabHelp.Name = "xLabHelp"
        Me.xLabHelp.Size = New System.Drawing.Size(23, 17)
        Me.xLabHelp.Text = "---"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.xTreeView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.xSingleView1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.xGridView1)
        Me.SplitContainer1.Size = New System.Drawing.Size(858, 544)
        Me.SplitContainer1.SplitterDistance = 285
        Me.SplitContainer1.TabIndex = 0
        '
        'xTreeView1
        '
        Me.xTreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xTreeView1.ImageIndex = 0
        Me.xTreeView1.ImageList = Me.xImageList1
        Me.xTreeView1.Location = New System.Drawing.Point(0, 0)
        Me.xTreeView1.Name = "xTreeView1"
        Me.xTreeView1.SelectedImageIndex = 0
        Me.xTreeView1.Size = New System.Drawing.Size(285, 544)
        Me.xTreeView1.TabIndex = 0
        '
        'xImageList1
        '
        Me.xImageList1.ImageStream = CType(resources.GetObject("xImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.xImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.xImageList1.Images.SetKeyName(0, "All")
        Me.xImageList1.Images.SetKeyName(1, "COM")
        Me.xImageList1.Images.SetKeyName(2, "Gauge")
        '
        'xSingleView1
        '
        Me.xSingleView1.Location = New System.Drawing.Point(2, 3)
        Me.xSingleView1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.xSingleView1.mLoaded = False
        Me.xSingleView1.Name = "xSingleView1"
        Me.xSingleView1.Size = New System.Drawing.Size(456, 190)
        Me.xSingleView1.TabIndex = 1
        Me.xSingleView1.Visible = False
        '
        'xGridView1
        '
        Me.xGridView1.Location = New System.Drawing.Point(2, 242)
        Me.xGridView1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.xGridView1.mLoaded = False
        Me.xGridView1.Name = "xGridView1"
        Me.xGridView1.Size = New System.Drawing.Size(303, 136)
        Me.xGridView1.TabIndex = 0
        '
        'xToolStripMain
        '
        Me.xToolStripMain.Dock = System.Windows.Forms.DockStyle.None
        Me.xToolStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xButtonAdd, Me.xAddCopy, Me.xButtonModify, Me.xButtonDelete, Me.xButtonMore})
        Me.xToolStripMain.Location = New System.Drawing.Point(3, 0)
        Me.xToolStripMain.Name = "xToolStripMain"
        Me.xToolStripMain.Size = New System.Drawing.Size(356, 25)
        Me.xToolStripMain.TabIndex = 0
        Me.xToolStripMain.Text = "全部"
        '
        'xButtonAdd
        '
        Me.xButtonAdd.Image = My.Resources.Resources.ImgAdd
        Me.xButtonAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xButtonAdd.Name = "xButtonAdd"
        Me.xButtonAdd.Size = New System.Drawing.Size(52, 22)
        Me.xButtonAdd.Tag = "DalnoLix.TankMonitor.Base.GaugeConfig.Add"
        Me.xButtonAdd.Text = "添加"
        '
        'xAddCopy
        '
        Me.xAddCopy.Image = My.Resources.Resources.ImgCopyAdd
        Me.xAddCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xAddCopy.Name = "xAddCopy"
        Me.xAddCopy.Size = New System.Drawing.Size(88, 22)
        Me.xAddCopy.Tag = "DalnoLix.TankMonitor.Base.GaugeConfig.Add"
        Me.xAddCopy.Text = "复制新仪表"
        '
        'xButtonModify
        '
        Me.xButtonModify.Image = My.Resources.Resources.ImgModify
        Me.xButtonModify.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xButtonModify.Name = "xButtonModify"
        Me.xButtonModify.Size = New System.Drawing.Size(52, 22)
        Me.xButtonModify.Tag = "DalnoLix.TankMonitor.Base.GaugeConfig.Update"
        Me.xButtonModify.Text = "修改"
        '
        'xButtonDelete
        '
        Me.xButtonDelete.Image = My.Resources.Resources.ImgDelete
        Me.xButtonDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xButtonDelete.Name = "xButtonDelete"
        Me.xButtonDelete.Size = New System.Drawing.Size(52, 22)
        Me.xButtonDelete.Tag = "DalnoLix.TankMonitor.Base.GaugeConfig.Delete"
        Me.xButtonDelete.Text = "删除"
        '
        'xButtonMore
        '
        Me.xButtonMore.Image = My.Resources.Resources.rImgParameter
        Me.xButtonMore.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xButtonMore.Name = "xButtonMore"
        Me.xButtonMore.Size = New System.Drawing.Size(100, 22)
        Me.xButtonMore.Tag = "DalnoLix.TankMonitor.Base.GaugeConfig.Para"
        Me.xButtonMore.Text = "更多参数设置"
        '
        'FrmMeterConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(858, 591)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.DoubleBuffered = True
        Me.Name = "FrmMeterConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "仪表配置"
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.xStatusStrip1.ResumeLayout(False)
        Me.xStatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.xToolStripMain.ResumeLayout(False)
        Me.xToolStripMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents xToolStripMain As System.Windows.Forms.ToolStrip
    Friend WithEvents xButtonAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents xButtonModify As System.Windows.Forms.ToolStripButton
    Friend WithEvents xButtonDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents xStatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents xLabHelp As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FTankNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xButtonMore As System.Windows.Forms.ToolStripButton
    Friend WithEvents FMachineGIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FCommDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xAddCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents xTreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents xImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents xGridView1 As DalnoLix.TankMonitor.XGaugeGridView
    Friend WithEvents xSingleView1 As DalnoLix.TankMonitor.XGaugeSingleView
End Class

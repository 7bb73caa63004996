<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGroupProductView
    Inherits System.Windows.Forms.Form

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
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGroupProductView))
        Me.xData_TankDataTableBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.xReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.xClose = New System.Windows.Forms.ToolStripButton()
        Me.xTimer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.xData_TankDataTableBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'xData_TankDataTableBindingSource
        '
        Me.xData_TankDataTableBindingSource.DataSource = GetType(DsTank.Data_TankDataTable)
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.xReportViewer1)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(632, 455)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(632, 480)
        Me.ToolStripContainer1.TabIndex = 0
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'xReportViewer1
        '
        Me.xReportViewer1.AutoScroll = True
        Me.xReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "MMS_Data_TankDataTable"
        ReportDataSource1.Value = Me.xData_TankDataTableBindingSource
        Me.xReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.xReportViewer1.LocalReport.ReportEmbeddedResource = "DalnoLix.TankMonitor.GroupProductView.rdlc"
        Me.xReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.xReportViewer1.Name = "xReportViewer1"
        Me.xReportViewer1.ShowBackButton = False
        Me.xReportViewer1.ShowDocumentMapButton = False
        Me.xReportViewer1.ShowFindControls = False
        Me.xReportViewer1.ShowPageNavigationControls = False
        Me.xReportViewer1.ShowProgress = False
        Me.xReportViewer1.ShowPromptAreaButton = False
        Me.xReportViewer1.ShowStopButton = False
        Me.xReportViewer1.Size = New System.Drawing.Size(632, 455)
        Me.xReportViewer1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(64, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'xClose
        '
        Me.xClose.Image = My.Resources.Resources.ImgClose
        Me.xClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xClose.Name = "xClose"
        Me.xClose.Size = New System.Drawing.Size(52, 22)
        Me.xClose.Text = "关闭"
        '
        'xTimer1
        '
        Me.xTimer1.Interval = 30000
        '
        'FrmGroupProductView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 480)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmGroupProductView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "罐组产品分布图"
        CType(Me.xData_TankDataTableBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents xReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents xClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents xData_TankDataTableBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents xTimer1 As System.Windows.Forms.Timer
End Class

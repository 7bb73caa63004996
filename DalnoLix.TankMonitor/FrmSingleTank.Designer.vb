<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSingleTank
    Inherits MaxFormBase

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
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSingleTank))
        Me.View_TankTaskBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtpBeginTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpEndTime = New System.Windows.Forms.DateTimePicker()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.xTankSelect1 = New DalnoLix.TankMonitor.TankSelect()
        CType(Me.View_TankTaskBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'View_TankTaskBindingSource
        '
        Me.View_TankTaskBindingSource.DataSource = GetType(DalnoLix.Entity.View_TankTask)
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ReportDataSource1.Name = "View_TankTask"
        ReportDataSource1.Value = Me.View_TankTaskBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "DalnoLix.TankMonitor.ReportTankSingle.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(1, 40)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.ShowBackButton = False
        Me.ReportViewer1.ShowDocumentMapButton = False
        Me.ReportViewer1.ShowFindControls = False
        Me.ReportViewer1.ShowPromptAreaButton = False
        Me.ReportViewer1.ShowRefreshButton = False
        Me.ReportViewer1.ShowStopButton = False
        Me.ReportViewer1.Size = New System.Drawing.Size(1106, 519)
        Me.ReportViewer1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(503, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "开始日期:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(704, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "结束日期:"
        '
        'dtpBeginTime
        '
        Me.dtpBeginTime.Location = New System.Drawing.Point(568, 6)
        Me.dtpBeginTime.Name = "dtpBeginTime"
        Me.dtpBeginTime.Size = New System.Drawing.Size(130, 21)
        Me.dtpBeginTime.TabIndex = 5
        '
        'dtpEndTime
        '
        Me.dtpEndTime.Location = New System.Drawing.Point(769, 6)
        Me.dtpEndTime.Name = "dtpEndTime"
        Me.dtpEndTime.Size = New System.Drawing.Size(143, 21)
        Me.dtpEndTime.TabIndex = 6
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(918, 5)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(64, 23)
        Me.btnSearch.TabIndex = 7
        Me.btnSearch.Text = "确定"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'xTankSelect1
        '
        Me.xTankSelect1.Location = New System.Drawing.Point(12, 6)
        Me.xTankSelect1.mHideTank = False
        Me.xTankSelect1.mLoaded = False
        Me.xTankSelect1.mTankGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xTankSelect1.mTankGroupGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xTankSelect1.mTankName = ""
        Me.xTankSelect1.Name = "xTankSelect1"
        Me.xTankSelect1.Size = New System.Drawing.Size(469, 27)
        Me.xTankSelect1.TabIndex = 8
        '
        'FrmSingleTank
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1108, 559)
        Me.Controls.Add(Me.xTankSelect1)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.dtpEndTime)
        Me.Controls.Add(Me.dtpBeginTime)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ReportViewer1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmSingleTank"
        Me.ShowIcon = False
        Me.Text = "单罐作业明细报表"
        CType(Me.View_TankTaskBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpBeginTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpEndTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents xTankSelect1 As DalnoLix.TankMonitor.TankSelect
    Friend WithEvents View_TankTaskBindingSource As System.Windows.Forms.BindingSource
End Class

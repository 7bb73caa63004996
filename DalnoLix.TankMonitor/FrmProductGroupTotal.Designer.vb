<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProductGroupTotal
    Inherits DalnoLix.MaxFormBase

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
        Dim ReportDataSource3 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmProductGroupTotal))
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.dtpBeginTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpEndTime = New System.Windows.Forms.DateTimePicker()
        Me.xTankSelect1 = New DalnoLix.TankMonitor.TankSelect()
        Me.View_TankTaskBBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.View_TankTaskBBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ReportDataSource3.Name = "View_TankTaskB"
        ReportDataSource3.Value = Me.View_TankTaskBBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource3)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "DalnoLix.TankMonitor.ProductGroupTotal.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(-1, 32)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(953, 604)
        Me.ReportViewer1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(237, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "开始时间:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(446, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "结束时间:"
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(668, 4)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(77, 23)
        Me.btnSearch.TabIndex = 5
        Me.btnSearch.Text = "查看"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'dtpBeginTime
        '
        Me.dtpBeginTime.Location = New System.Drawing.Point(302, 6)
        Me.dtpBeginTime.Name = "dtpBeginTime"
        Me.dtpBeginTime.Size = New System.Drawing.Size(125, 21)
        Me.dtpBeginTime.TabIndex = 6
        '
        'dtpEndTime
        '
        Me.dtpEndTime.Location = New System.Drawing.Point(511, 5)
        Me.dtpEndTime.Name = "dtpEndTime"
        Me.dtpEndTime.Size = New System.Drawing.Size(129, 21)
        Me.dtpEndTime.TabIndex = 7
        '
        'xTankSelect1
        '
        Me.xTankSelect1.Location = New System.Drawing.Point(6, 3)
        Me.xTankSelect1.mHideTank = True
        Me.xTankSelect1.mLoaded = False
        Me.xTankSelect1.mTankGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xTankSelect1.mTankGroupGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xTankSelect1.mTankName = ""
        Me.xTankSelect1.Name = "xTankSelect1"
        Me.xTankSelect1.Size = New System.Drawing.Size(233, 27)
        Me.xTankSelect1.TabIndex = 8
        '
        'View_TankTaskBBindingSource
        '
        Me.View_TankTaskBBindingSource.DataSource = GetType(DalnoLix.Entity.View_TankTaskB)
        '
        'FrmProductGroupTotal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(948, 630)
        Me.Controls.Add(Me.xTankSelect1)
        Me.Controls.Add(Me.dtpEndTime)
        Me.Controls.Add(Me.dtpBeginTime)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmProductGroupTotal"
        Me.Text = "罐区作业产品汇总报表"
        CType(Me.View_TankTaskBBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents dtpBeginTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpEndTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents xTankSelect1 As TankSelect
    Friend WithEvents View_TankTaskBBindingSource As System.Windows.Forms.BindingSource
End Class

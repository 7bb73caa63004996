<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRealReport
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
        Dim ReportDataSource4 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRealReport))
        Me.TankDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.xTankSelect1 = New DalnoLix.TankMonitor.TankSelect()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.btnSearch = New DevComponents.DotNetBar.ButtonItem()
        Me.xExport = New DevComponents.DotNetBar.ButtonItem()
        Me.xClose = New DevComponents.DotNetBar.ButtonItem()
        Me.xReportViewerGroup = New Microsoft.Reporting.WinForms.ReportViewer()
        CType(Me.TankDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RibbonBar1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TankDataBindingSource
        '
        Me.TankDataBindingSource.DataSource = GetType(DalnoLix.TankMonitor.TankData)
        '
        'xTankSelect1
        '
        Me.xTankSelect1.Location = New System.Drawing.Point(6, 7)
        Me.xTankSelect1.mHideTank = True
        Me.xTankSelect1.mLoaded = False
        Me.xTankSelect1.mTankGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xTankSelect1.mTankGroupGID = New System.Guid("00000000-0000-0000-0000-000000000000")
        Me.xTankSelect1.mTankName = Nothing
        Me.xTankSelect1.Name = "xTankSelect1"
        Me.xTankSelect1.Size = New System.Drawing.Size(232, 27)
        Me.xTankSelect1.TabIndex = 4
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Controls.Add(Me.xTankSelect1)
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem1, Me.btnSearch, Me.xExport, Me.xClose})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(721, 42)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonBar1.TabIndex = 6
        Me.RibbonBar1.Text = "RibbonBar1"
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.Control = Me.xTankSelect1
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'btnSearch
        '
        Me.btnSearch.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnSearch.Image = My.Resources.Resources.rView
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.SubItemsExpandWidth = 14
        Me.btnSearch.Text = "查询"
        '
        'xExport
        '
        Me.xExport.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xExport.Image = My.Resources.Resources.rImgSave_32
        Me.xExport.Name = "xExport"
        Me.xExport.SubItemsExpandWidth = 14
        Me.xExport.Text = "定时输出设置"
        '
        'xClose
        '
        Me.xClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xClose.Image = My.Resources.Resources.rClose
        Me.xClose.Name = "xClose"
        Me.xClose.SubItemsExpandWidth = 14
        Me.xClose.Text = "关闭"
        '
        'xReportViewerGroup
        '
        Me.xReportViewerGroup.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource4.Name = "TankData"
        ReportDataSource4.Value = Me.TankDataBindingSource
        Me.xReportViewerGroup.LocalReport.DataSources.Add(ReportDataSource4)
        Me.xReportViewerGroup.LocalReport.ReportEmbeddedResource = "DalnoLix.TankMonitor.ReportReal.rdlc"
        Me.xReportViewerGroup.Location = New System.Drawing.Point(0, 42)
        Me.xReportViewerGroup.Name = "xReportViewerGroup"
        Me.xReportViewerGroup.Size = New System.Drawing.Size(721, 562)
        Me.xReportViewerGroup.TabIndex = 7
        '
        'FrmRealReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(721, 604)
        Me.Controls.Add(Me.xReportViewerGroup)
        Me.Controls.Add(Me.RibbonBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmRealReport"
        Me.ShowIcon = False
        Me.Text = "罐区动态即时报表"
        CType(Me.TankDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RibbonBar1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xTankSelect1 As DalnoLix.TankMonitor.TankSelect
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents btnSearch As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xExport As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xReportViewerGroup As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents TankDataBindingSource As System.Windows.Forms.BindingSource
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTankMonitorMainFace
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTankMonitorMainFace))
        Me.xMenuStripMain = New System.Windows.Forms.MenuStrip()
        Me.xTMMenuConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.xMenuTankMonitorCom = New System.Windows.Forms.ToolStripMenuItem()
        Me.xMenuItemTMMeterConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.xTMMenuTankParameter = New System.Windows.Forms.ToolStripMenuItem()
        Me.xMenuAlert = New System.Windows.Forms.ToolStripMenuItem()
        Me.xMenuAlertFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.xTMMenuTimer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.xTMOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.xTMMenuAccess = New System.Windows.Forms.ToolStripMenuItem()
        Me.xMenuGaugeAccess = New System.Windows.Forms.ToolStripMenuItem()
        Me.xMenuTankTask = New System.Windows.Forms.ToolStripMenuItem()
        Me.xTMMenuTankCalculator = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.xMenuAlertView = New System.Windows.Forms.ToolStripMenuItem()
        Me.xTMMenuAlertPause = New System.Windows.Forms.ToolStripMenuItem()
        Me.xTMMenuAlertStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.xTMMenuRestart = New System.Windows.Forms.ToolStripMenuItem()
        Me.xTMMenuViews = New System.Windows.Forms.ToolStripMenuItem()
        Me.xTMMenuMultiView = New System.Windows.Forms.ToolStripMenuItem()
        Me.xTMMenuSingleView = New System.Windows.Forms.ToolStripMenuItem()
        Me.xMenuTableView = New System.Windows.Forms.ToolStripMenuItem()
        Me.xMenuProductView = New System.Windows.Forms.ToolStripMenuItem()
        Me.xMenuGroupProductView = New System.Windows.Forms.ToolStripMenuItem()
        Me.xTMFlowView = New System.Windows.Forms.ToolStripMenuItem()
        Me.xTMMenuReportSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.xTMHistoryView = New System.Windows.Forms.ToolStripMenuItem()
        Me.xTankHistoryView = New System.Windows.Forms.ToolStripMenuItem()
        Me.xTMMenuAlertSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.xGuageAccessView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.xTMMenuSinglTank = New System.Windows.Forms.ToolStripMenuItem()
        Me.xTMMenuGroupTank = New System.Windows.Forms.ToolStripMenuItem()
        Me.xTMMenuProductTaskReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.xTMMenuTankRunTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.xToolStripMain = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.xCmbTankGroup = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.xProduct = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.xTankStatus = New System.Windows.Forms.ToolStripComboBox()
        Me.xTMMenuMultiTankView = New System.Windows.Forms.ToolStripButton()
        Me.xTMMenuSingleTankView = New System.Windows.Forms.ToolStripButton()
        Me.xToolBtnTableView = New System.Windows.Forms.ToolStripButton()
        Me.xProductView = New System.Windows.Forms.ToolStripButton()
        Me.xGroupProduct = New System.Windows.Forms.ToolStripButton()
        Me.xTBFlowMonitor = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.xStatusCheckTimer = New System.Windows.Forms.Timer(Me.components)
        Me.xStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.xTMLableStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.xLabMaxTank = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.xHotBackStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.xComm = New System.Windows.Forms.ToolStripDropDownButton()
        Me.xMenuStripMain.SuspendLayout()
        Me.xToolStripMain.SuspendLayout()
        Me.xStatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'xMenuStripMain
        '
        Me.xMenuStripMain.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xMenuStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xTMMenuConfig, Me.xTMMenuAccess, Me.xTMMenuViews, Me.xTMMenuReportSearch})
        Me.xMenuStripMain.Location = New System.Drawing.Point(0, 0)
        Me.xMenuStripMain.Name = "xMenuStripMain"
        Me.xMenuStripMain.Size = New System.Drawing.Size(1284, 29)
        Me.xMenuStripMain.TabIndex = 0
        Me.xMenuStripMain.Text = "MenuStrip1"
        '
        'xTMMenuConfig
        '
        Me.xTMMenuConfig.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xMenuTankMonitorCom, Me.xMenuItemTMMeterConfig, Me.ToolStripMenuItem4, Me.xTMMenuTankParameter, Me.xMenuAlert, Me.xMenuAlertFilter, Me.xTMMenuTimer, Me.ToolStripMenuItem5, Me.xTMOptions})
        Me.xTMMenuConfig.Name = "xTMMenuConfig"
        Me.xTMMenuConfig.Size = New System.Drawing.Size(102, 25)
        Me.xTMMenuConfig.Text = "罐监控配置"
        '
        'xMenuTankMonitorCom
        '
        Me.xMenuTankMonitorCom.Name = "xMenuTankMonitorCom"
        Me.xMenuTankMonitorCom.Size = New System.Drawing.Size(176, 26)
        Me.xMenuTankMonitorCom.Tag = "DalnoLix.TankMonitor.Base.CommConfig"
        Me.xMenuTankMonitorCom.Text = "通讯配置"
        '
        'xMenuItemTMMeterConfig
        '
        Me.xMenuItemTMMeterConfig.Name = "xMenuItemTMMeterConfig"
        Me.xMenuItemTMMeterConfig.Size = New System.Drawing.Size(176, 26)
        Me.xMenuItemTMMeterConfig.Tag = "DalnoLix.TankMonitor.Base.GaugeConfig"
        Me.xMenuItemTMMeterConfig.Text = "仪表配置"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(173, 6)
        '
        'xTMMenuTankParameter
        '
        Me.xTMMenuTankParameter.Name = "xTMMenuTankParameter"
        Me.xTMMenuTankParameter.Size = New System.Drawing.Size(176, 26)
        Me.xTMMenuTankParameter.Tag = "DalnoLix.TankMonitor.Base.RealConfig"
        Me.xTMMenuTankParameter.Text = "实时参数设置"
        '
        'xMenuAlert
        '
        Me.xMenuAlert.Name = "xMenuAlert"
        Me.xMenuAlert.Size = New System.Drawing.Size(176, 26)
        Me.xMenuAlert.Tag = "DalnoLix.TankMonitor.Base.AlertConfig"
        Me.xMenuAlert.Text = "报警设置"
        '
        'xMenuAlertFilter
        '
        Me.xMenuAlertFilter.Name = "xMenuAlertFilter"
        Me.xMenuAlertFilter.Size = New System.Drawing.Size(176, 26)
        Me.xMenuAlertFilter.Tag = "DalnoLix.TankMonitor.Access.AlertFilter"
        Me.xMenuAlertFilter.Text = "系统报警过滤"
        '
        'xTMMenuTimer
        '
        Me.xTMMenuTimer.Name = "xTMMenuTimer"
        Me.xTMMenuTimer.Size = New System.Drawing.Size(176, 26)
        Me.xTMMenuTimer.Tag = "DalnoLix.TankMonitor.Base.TimerTask"
        Me.xTMMenuTimer.Text = "定时任务设置"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(173, 6)
        '
        'xTMOptions
        '
        Me.xTMOptions.Name = "xTMOptions"
        Me.xTMOptions.Size = New System.Drawing.Size(176, 26)
        Me.xTMOptions.Tag = "DalnoLix.TankMonitor.Base.Options"
        Me.xTMOptions.Text = "罐监控选项"
        '
        'xTMMenuAccess
        '
        Me.xTMMenuAccess.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xMenuGaugeAccess, Me.xMenuTankTask, Me.xTMMenuTankCalculator, Me.ToolStripMenuItem2, Me.xMenuAlertView, Me.xTMMenuAlertPause, Me.xTMMenuAlertStart, Me.ToolStripMenuItem3, Me.xTMMenuRestart})
        Me.xTMMenuAccess.Name = "xTMMenuAccess"
        Me.xTMMenuAccess.Size = New System.Drawing.Size(102, 25)
        Me.xTMMenuAccess.Text = "罐监控操作"
        '
        'xMenuGaugeAccess
        '
        Me.xMenuGaugeAccess.Name = "xMenuGaugeAccess"
        Me.xMenuGaugeAccess.Size = New System.Drawing.Size(176, 26)
        Me.xMenuGaugeAccess.Tag = "DalnoLix.TankMonitor.Access.GaugeAccess"
        Me.xMenuGaugeAccess.Text = "仪表操作"
        '
        'xMenuTankTask
        '
        Me.xMenuTankTask.Name = "xMenuTankTask"
        Me.xMenuTankTask.Size = New System.Drawing.Size(176, 26)
        Me.xMenuTankTask.Tag = "DalnoLix.TankMonitor.Access.TankTask"
        Me.xMenuTankTask.Text = "作业管理"
        '
        'xTMMenuTankCalculator
        '
        Me.xTMMenuTankCalculator.Name = "xTMMenuTankCalculator"
        Me.xTMMenuTankCalculator.Size = New System.Drawing.Size(176, 26)
        Me.xTMMenuTankCalculator.Tag = "DalnoLix.TankMonitor.Access.TankCalculator"
        Me.xTMMenuTankCalculator.Text = "罐计算器"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(173, 6)
        '
        'xMenuAlertView
        '
        Me.xMenuAlertView.Name = "xMenuAlertView"
        Me.xMenuAlertView.Size = New System.Drawing.Size(176, 26)
        Me.xMenuAlertView.Tag = "DalnoLix.TankMonitor.Access.AlertView"
        Me.xMenuAlertView.Text = "报警查看"
        '
        'xTMMenuAlertPause
        '
        Me.xTMMenuAlertPause.Name = "xTMMenuAlertPause"
        Me.xTMMenuAlertPause.Size = New System.Drawing.Size(176, 26)
        Me.xTMMenuAlertPause.Tag = "DalnoLix.TankMonitor.Access.AlertPause"
        Me.xTMMenuAlertPause.Text = "暂停响应报警"
        '
        'xTMMenuAlertStart
        '
        Me.xTMMenuAlertStart.Checked = True
        Me.xTMMenuAlertStart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.xTMMenuAlertStart.Name = "xTMMenuAlertStart"
        Me.xTMMenuAlertStart.Size = New System.Drawing.Size(176, 26)
        Me.xTMMenuAlertStart.Tag = "DalnoLix.TankMonitor.Access.AlertStart"
        Me.xTMMenuAlertStart.Text = "恢复响应报警"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(173, 6)
        '
        'xTMMenuRestart
        '
        Me.xTMMenuRestart.Name = "xTMMenuRestart"
        Me.xTMMenuRestart.Size = New System.Drawing.Size(176, 26)
        Me.xTMMenuRestart.Tag = "DalnoLix.TankMonitor.Access.Restart"
        Me.xTMMenuRestart.Text = "重启罐监控"
        '
        'xTMMenuViews
        '
        Me.xTMMenuViews.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xTMMenuMultiView, Me.xTMMenuSingleView, Me.xMenuTableView, Me.xMenuProductView, Me.xMenuGroupProductView, Me.xTMFlowView})
        Me.xTMMenuViews.Name = "xTMMenuViews"
        Me.xTMMenuViews.Size = New System.Drawing.Size(102, 25)
        Me.xTMMenuViews.Text = "罐监控视图"
        '
        'xTMMenuMultiView
        '
        Me.xTMMenuMultiView.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.MultiTank
        Me.xTMMenuMultiView.Name = "xTMMenuMultiView"
        Me.xTMMenuMultiView.Size = New System.Drawing.Size(160, 26)
        Me.xTMMenuMultiView.Tag = "DalnoLix.TankMonitor.View.MultiTankView"
        Me.xTMMenuMultiView.Text = "多罐图"
        '
        'xTMMenuSingleView
        '
        Me.xTMMenuSingleView.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.SingleTank
        Me.xTMMenuSingleView.Name = "xTMMenuSingleView"
        Me.xTMMenuSingleView.Size = New System.Drawing.Size(160, 26)
        Me.xTMMenuSingleView.Tag = "DalnoLix.TankMonitor.View.ViewOneTank"
        Me.xTMMenuSingleView.Text = "单罐图"
        '
        'xMenuTableView
        '
        Me.xMenuTableView.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.TableView
        Me.xMenuTableView.Name = "xMenuTableView"
        Me.xMenuTableView.Size = New System.Drawing.Size(160, 26)
        Me.xMenuTableView.Tag = "DalnoLix.TankMonitor.View.TableView"
        Me.xMenuTableView.Text = "罐明细表"
        '
        'xMenuProductView
        '
        Me.xMenuProductView.Name = "xMenuProductView"
        Me.xMenuProductView.Size = New System.Drawing.Size(160, 26)
        Me.xMenuProductView.Tag = "DalnoLix.TankMonitor.View.ProductView"
        Me.xMenuProductView.Text = "产品分组图"
        '
        'xMenuGroupProductView
        '
        Me.xMenuGroupProductView.Name = "xMenuGroupProductView"
        Me.xMenuGroupProductView.Size = New System.Drawing.Size(160, 26)
        Me.xMenuGroupProductView.Tag = "DalnoLix.TankMonitor.View.GroupProductView"
        Me.xMenuGroupProductView.Text = "罐组分组图"
        '
        'xTMFlowView
        '
        Me.xTMFlowView.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.FlowMontior
        Me.xTMFlowView.Name = "xTMFlowView"
        Me.xTMFlowView.Size = New System.Drawing.Size(160, 26)
        Me.xTMFlowView.Tag = "DalnoLix.TankMonitor.View.FlowMonitor"
        Me.xTMFlowView.Text = "流量监测图"
        '
        'xTMMenuReportSearch
        '
        Me.xTMMenuReportSearch.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xTMHistoryView, Me.xTankHistoryView, Me.xTMMenuAlertSearch, Me.xGuageAccessView, Me.ToolStripMenuItem1, Me.xTMMenuSinglTank, Me.xTMMenuGroupTank, Me.xTMMenuProductTaskReport, Me.xTMMenuTankRunTime})
        Me.xTMMenuReportSearch.Name = "xTMMenuReportSearch"
        Me.xTMMenuReportSearch.Size = New System.Drawing.Size(86, 25)
        Me.xTMMenuReportSearch.Text = "报表查询"
        '
        'xTMHistoryView
        '
        Me.xTMHistoryView.Name = "xTMHistoryView"
        Me.xTMHistoryView.Size = New System.Drawing.Size(240, 26)
        Me.xTMHistoryView.Tag = "DalnoLix.TankMonitor.Report.HistoryTable"
        Me.xTMHistoryView.Text = "历史明细表"
        '
        'xTankHistoryView
        '
        Me.xTankHistoryView.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.TrendView
        Me.xTankHistoryView.Name = "xTankHistoryView"
        Me.xTankHistoryView.Size = New System.Drawing.Size(240, 26)
        Me.xTankHistoryView.Tag = "DalnoLix.TankMonitor.Report.TankHistoryView"
        Me.xTankHistoryView.Text = "罐历史趋势图"
        '
        'xTMMenuAlertSearch
        '
        Me.xTMMenuAlertSearch.Name = "xTMMenuAlertSearch"
        Me.xTMMenuAlertSearch.Size = New System.Drawing.Size(240, 26)
        Me.xTMMenuAlertSearch.Tag = "DalnoLix.TankMonitor.Search.DataAlertSearch"
        Me.xTMMenuAlertSearch.Text = "报警历史查询"
        '
        'xGuageAccessView
        '
        Me.xGuageAccessView.Name = "xGuageAccessView"
        Me.xGuageAccessView.Size = New System.Drawing.Size(240, 26)
        Me.xGuageAccessView.Tag = "DalnoLix.TankMonitor.Search.GaugeAccessRecordsetSearch"
        Me.xGuageAccessView.Text = "仪表操作记录查询"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(237, 6)
        '
        'xTMMenuSinglTank
        '
        Me.xTMMenuSinglTank.Name = "xTMMenuSinglTank"
        Me.xTMMenuSinglTank.Size = New System.Drawing.Size(240, 26)
        Me.xTMMenuSinglTank.Tag = "DalnoLix.TankMonitor.Report.SingleTaskReport"
        Me.xTMMenuSinglTank.Text = "单罐作业报表"
        '
        'xTMMenuGroupTank
        '
        Me.xTMMenuGroupTank.Name = "xTMMenuGroupTank"
        Me.xTMMenuGroupTank.Size = New System.Drawing.Size(240, 26)
        Me.xTMMenuGroupTank.Tag = "DalnoLix.TankMonitor.Report.TankFarmTaskReport"
        Me.xTMMenuGroupTank.Text = "罐区作业汇总报表"
        '
        'xTMMenuProductTaskReport
        '
        Me.xTMMenuProductTaskReport.Name = "xTMMenuProductTaskReport"
        Me.xTMMenuProductTaskReport.Size = New System.Drawing.Size(240, 26)
        Me.xTMMenuProductTaskReport.Tag = "DalnoLix.TankMonitor.Report.ProductTaskReport"
        Me.xTMMenuProductTaskReport.Text = "罐区作业产品汇总报表"
        '
        'xTMMenuTankRunTime
        '
        Me.xTMMenuTankRunTime.Name = "xTMMenuTankRunTime"
        Me.xTMMenuTankRunTime.Size = New System.Drawing.Size(240, 26)
        Me.xTMMenuTankRunTime.Tag = "DalnoLix.TankMonitor.Report.TankFarmInstantReport"
        Me.xTMMenuTankRunTime.Text = "罐区动态即时报表"
        '
        'xToolStripMain
        '
        Me.xToolStripMain.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xToolStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.ToolStripLabel2, Me.xCmbTankGroup, Me.ToolStripLabel3, Me.xProduct, Me.ToolStripLabel4, Me.xTankStatus, Me.xTMMenuMultiTankView, Me.xTMMenuSingleTankView, Me.xToolBtnTableView, Me.xProductView, Me.xGroupProduct, Me.xTBFlowMonitor, Me.ToolStripSeparator2})
        Me.xToolStripMain.Location = New System.Drawing.Point(0, 29)
        Me.xToolStripMain.Name = "xToolStripMain"
        Me.xToolStripMain.Size = New System.Drawing.Size(1284, 28)
        Me.xToolStripMain.TabIndex = 1
        Me.xToolStripMain.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(42, 25)
        Me.ToolStripLabel2.Text = "罐组"
        '
        'xCmbTankGroup
        '
        Me.xCmbTankGroup.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.xCmbTankGroup.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.xCmbTankGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xCmbTankGroup.Name = "xCmbTankGroup"
        Me.xCmbTankGroup.Size = New System.Drawing.Size(121, 28)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(42, 25)
        Me.ToolStripLabel3.Text = "产品"
        '
        'xProduct
        '
        Me.xProduct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xProduct.Name = "xProduct"
        Me.xProduct.Size = New System.Drawing.Size(121, 28)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(42, 25)
        Me.ToolStripLabel4.Text = "状态"
        '
        'xTankStatus
        '
        Me.xTankStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xTankStatus.Name = "xTankStatus"
        Me.xTankStatus.Size = New System.Drawing.Size(121, 28)
        '
        'xTMMenuMultiTankView
        '
        Me.xTMMenuMultiTankView.BackColor = System.Drawing.SystemColors.Control
        Me.xTMMenuMultiTankView.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.xTMMenuMultiTankView.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.MultiTank
        Me.xTMMenuMultiTankView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xTMMenuMultiTankView.Name = "xTMMenuMultiTankView"
        Me.xTMMenuMultiTankView.Size = New System.Drawing.Size(78, 25)
        Me.xTMMenuMultiTankView.Tag = "DalnoLix.TankMonitor.View.MultiTankView"
        Me.xTMMenuMultiTankView.Text = "多罐图"
        '
        'xTMMenuSingleTankView
        '
        Me.xTMMenuSingleTankView.BackColor = System.Drawing.SystemColors.Control
        Me.xTMMenuSingleTankView.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.xTMMenuSingleTankView.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.SingleTank
        Me.xTMMenuSingleTankView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xTMMenuSingleTankView.Name = "xTMMenuSingleTankView"
        Me.xTMMenuSingleTankView.Size = New System.Drawing.Size(78, 25)
        Me.xTMMenuSingleTankView.Tag = "DalnoLix.TankMonitor.View.ViewOneTank"
        Me.xTMMenuSingleTankView.Text = "单罐图"
        '
        'xToolBtnTableView
        '
        Me.xToolBtnTableView.BackColor = System.Drawing.SystemColors.Control
        Me.xToolBtnTableView.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.xToolBtnTableView.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.TableView
        Me.xToolBtnTableView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xToolBtnTableView.Name = "xToolBtnTableView"
        Me.xToolBtnTableView.Size = New System.Drawing.Size(94, 25)
        Me.xToolBtnTableView.Tag = "DalnoLix.TankMonitor.View.TableView"
        Me.xToolBtnTableView.Text = "罐明细表"
        '
        'xProductView
        '
        Me.xProductView.BackColor = System.Drawing.SystemColors.Control
        Me.xProductView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.xProductView.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.xProductView.Image = CType(resources.GetObject("xProductView.Image"), System.Drawing.Image)
        Me.xProductView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xProductView.Name = "xProductView"
        Me.xProductView.Size = New System.Drawing.Size(94, 25)
        Me.xProductView.Tag = "DalnoLix.TankMonitor.View.ProductView"
        Me.xProductView.Text = "产品分组图"
        '
        'xGroupProduct
        '
        Me.xGroupProduct.BackColor = System.Drawing.SystemColors.Control
        Me.xGroupProduct.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.xGroupProduct.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.xGroupProduct.Image = CType(resources.GetObject("xGroupProduct.Image"), System.Drawing.Image)
        Me.xGroupProduct.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xGroupProduct.Name = "xGroupProduct"
        Me.xGroupProduct.Size = New System.Drawing.Size(94, 25)
        Me.xGroupProduct.Tag = "DalnoLix.TankMonitor.View.GroupProductView"
        Me.xGroupProduct.Text = "罐组分组图"
        '
        'xTBFlowMonitor
        '
        Me.xTBFlowMonitor.BackColor = System.Drawing.SystemColors.Control
        Me.xTBFlowMonitor.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.xTBFlowMonitor.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.FlowMontior
        Me.xTBFlowMonitor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xTBFlowMonitor.Name = "xTBFlowMonitor"
        Me.xTBFlowMonitor.Size = New System.Drawing.Size(110, 25)
        Me.xTBFlowMonitor.Tag = "DalnoLix.TankMonitor.View.FlowMonitor"
        Me.xTBFlowMonitor.Text = "流量监测图"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 28)
        '
        'xStatusCheckTimer
        '
        Me.xStatusCheckTimer.Enabled = True
        Me.xStatusCheckTimer.Interval = 5000
        '
        'xStatusStrip
        '
        Me.xStatusStrip.Font = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.xStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xTMLableStatus, Me.ToolStripStatusLabel1, Me.xLabMaxTank, Me.ToolStripStatusLabel3, Me.xHotBackStatus, Me.ToolStripStatusLabel2, Me.xComm})
        Me.xStatusStrip.Location = New System.Drawing.Point(0, 173)
        Me.xStatusStrip.Name = "xStatusStrip"
        Me.xStatusStrip.Size = New System.Drawing.Size(1284, 27)
        Me.xStatusStrip.TabIndex = 2
        Me.xStatusStrip.Text = "StatusStrip1"
        '
        'xTMLableStatus
        '
        Me.xTMLableStatus.BackColor = System.Drawing.Color.DarkOrange
        Me.xTMLableStatus.Name = "xTMLableStatus"
        Me.xTMLableStatus.Size = New System.Drawing.Size(170, 22)
        Me.xTMLableStatus.Tag = "罐监控模块：{0}"
        Me.xTMLableStatus.Text = "罐监控模块：正在运行"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.DarkOrange
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(122, 22)
        Me.ToolStripStatusLabel1.Text = "授权最大罐数："
        '
        'xLabMaxTank
        '
        Me.xLabMaxTank.BackColor = System.Drawing.Color.DarkOrange
        Me.xLabMaxTank.Name = "xLabMaxTank"
        Me.xLabMaxTank.Size = New System.Drawing.Size(19, 22)
        Me.xLabMaxTank.Text = "0"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.Color.DarkOrange
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(24, 22)
        Me.ToolStripStatusLabel3.Text = " | "
        '
        'xHotBackStatus
        '
        Me.xHotBackStatus.BackColor = System.Drawing.Color.DarkOrange
        Me.xHotBackStatus.Name = "xHotBackStatus"
        Me.xHotBackStatus.Size = New System.Drawing.Size(90, 22)
        Me.xHotBackStatus.Tag = "冗余状态：{0}"
        Me.xHotBackStatus.Text = "冗余状态："
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.Color.DarkOrange
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(14, 22)
        Me.ToolStripStatusLabel2.Text = "|"
        '
        'xComm
        '
        Me.xComm.BackColor = System.Drawing.Color.DarkOrange
        Me.xComm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.xComm.Image = CType(resources.GetObject("xComm.Image"), System.Drawing.Image)
        Me.xComm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.xComm.Name = "xComm"
        Me.xComm.Size = New System.Drawing.Size(115, 25)
        Me.xComm.Text = "CIU通讯状况"
        '
        'FrmTankMonitorMainFace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1284, 200)
        Me.Controls.Add(Me.xStatusStrip)
        Me.Controls.Add(Me.xToolStripMain)
        Me.Controls.Add(Me.xMenuStripMain)
        Me.MainMenuStrip = Me.xMenuStripMain
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTankMonitorMainFace"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "FrmTankMonitorMainFace"
        Me.xMenuStripMain.ResumeLayout(False)
        Me.xMenuStripMain.PerformLayout()
        Me.xToolStripMain.ResumeLayout(False)
        Me.xToolStripMain.PerformLayout()
        Me.xStatusStrip.ResumeLayout(False)
        Me.xStatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xMenuStripMain As System.Windows.Forms.MenuStrip
    Friend WithEvents xTMMenuConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xMenuTankMonitorCom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xMenuItemTMMeterConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTMMenuTankParameter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xToolStripMain As System.Windows.Forms.ToolStrip
    Friend WithEvents xStatusCheckTimer As System.Windows.Forms.Timer
    Friend WithEvents xMenuAlert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTMMenuMultiTankView As System.Windows.Forms.ToolStripButton
    Friend WithEvents xTMMenuSingleTankView As System.Windows.Forms.ToolStripButton
    Friend WithEvents xToolBtnTableView As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents xCmbTankGroup As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents xTMMenuTimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTMMenuViews As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTMMenuSingleView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTMMenuMultiView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xMenuTableView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents xLabMaxTank As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents xTMMenuReportSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTMMenuSinglTank As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTMMenuGroupTank As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTMMenuTankRunTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTMMenuAccess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xMenuGaugeAccess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xMenuTankTask As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xMenuAlertView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTMMenuAlertSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents xTMOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTMLableStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents xTMMenuAlertPause As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTMMenuAlertStart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents xTMMenuRestart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents xHotBackStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents xComm As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents xProduct As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents xProductView As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents xTankStatus As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents xGroupProduct As System.Windows.Forms.ToolStripButton
    Friend WithEvents xMenuProductView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xMenuGroupProductView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTMMenuProductTaskReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTMMenuTankCalculator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTMHistoryView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTankHistoryView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTMFlowView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xTBFlowMonitor As System.Windows.Forms.ToolStripButton
    Friend WithEvents xMenuAlertFilter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xGuageAccessView As System.Windows.Forms.ToolStripMenuItem
End Class

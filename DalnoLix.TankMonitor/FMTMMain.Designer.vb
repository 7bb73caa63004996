<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMTMMain
    Inherits DevComponents.DotNetBar.OfficeForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMTMMain))
        Me.xMergeContainerConfig = New DevComponents.DotNetBar.RibbonBarMergeContainer()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.xMenuTankMonitorCom = New DevComponents.DotNetBar.ButtonItem()
        Me.xCmdCommunication = New DevComponents.DotNetBar.Command(Me.components)
        Me.xMenuItemTMMeterConfig = New DevComponents.DotNetBar.ButtonItem()
        Me.xCmdGauge = New DevComponents.DotNetBar.Command(Me.components)
        Me.xTMMenuTankParameter = New DevComponents.DotNetBar.ButtonItem()
        Me.xCmdTankParameter = New DevComponents.DotNetBar.Command(Me.components)
        Me.xButtonGlobalConfig = New DevComponents.DotNetBar.ButtonItem()
        Me.xButtonManualData = New DevComponents.DotNetBar.ButtonItem()
        Me.xMenuAlert = New DevComponents.DotNetBar.ButtonItem()
        Me.xMenuAlertFilter = New DevComponents.DotNetBar.ButtonItem()
        Me.xTMMenuTimer = New DevComponents.DotNetBar.ButtonItem()
        Me.xTMOptions = New DevComponents.DotNetBar.ButtonItem()
        Me.xMergeContainerAccess = New DevComponents.DotNetBar.RibbonBarMergeContainer()
        Me.xRibbonBarTask = New DevComponents.DotNetBar.RibbonBar()
        Me.xMenuTankTask = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.xLPAnalyzer = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar2 = New DevComponents.DotNetBar.RibbonBar()
        Me.xMenuGaugeAccess = New DevComponents.DotNetBar.ButtonItem()
        Me.xTMMenuTankCalculator = New DevComponents.DotNetBar.ButtonItem()
        Me.xMenuAlertView = New DevComponents.DotNetBar.ButtonItem()
        Me.xTMMenuAlertPause = New DevComponents.DotNetBar.ButtonItem()
        Me.xTMMenuAlertStart = New DevComponents.DotNetBar.ButtonItem()
        Me.xTMMenuRestart = New DevComponents.DotNetBar.ButtonItem()
        Me.xMergeContainerView = New DevComponents.DotNetBar.RibbonBarMergeContainer()
        Me.RibbonBar6 = New DevComponents.DotNetBar.RibbonBar()
        Me.xProduct = New DevComponents.DotNetBar.Controls.ComboTree()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.xCmbTankGroup = New DevComponents.DotNetBar.ComboBoxItem()
        Me.xContainerProduct = New DevComponents.DotNetBar.ItemContainer()
        Me.xLabProduct = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem()
        Me.xTankStatus = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer4 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem4 = New DevComponents.DotNetBar.LabelItem()
        Me.xCmbTank = New DevComponents.DotNetBar.ComboBoxItem()
        Me.RibbonBar3 = New DevComponents.DotNetBar.RibbonBar()
        Me.xTMMenuMultiView = New DevComponents.DotNetBar.ButtonItem()
        Me.xTMMenuSingleView = New DevComponents.DotNetBar.ButtonItem()
        Me.xMenuTableView = New DevComponents.DotNetBar.ButtonItem()
        Me.xTMFlowView = New DevComponents.DotNetBar.ButtonItem()
        Me.xMenuAnalyzeView = New DevComponents.DotNetBar.ButtonItem()
        Me.xMultiProfile = New DevComponents.DotNetBar.ButtonItem()
        Me.xMultiPressView = New DevComponents.DotNetBar.ButtonItem()
        Me.xViewShellTem = New DevComponents.DotNetBar.ButtonItem()
        Me.xMergeContainerReport = New DevComponents.DotNetBar.RibbonBarMergeContainer()
        Me.RibbonBar4 = New DevComponents.DotNetBar.RibbonBar()
        Me.xTMHistoryView = New DevComponents.DotNetBar.ButtonItem()
        Me.xTankHistoryView = New DevComponents.DotNetBar.ButtonItem()
        Me.xTMMenuAlertSearch = New DevComponents.DotNetBar.ButtonItem()
        Me.xGuageAccessView = New DevComponents.DotNetBar.ButtonItem()
        Me.xTMMenuTankRunTime = New DevComponents.DotNetBar.ButtonItem()
        Me.xDensityHistory = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar5 = New DevComponents.DotNetBar.RibbonBar()
        Me.xTMMenuSinglTankReport = New DevComponents.DotNetBar.ButtonItem()
        Me.xTMMenuProductTaskReport = New DevComponents.DotNetBar.ButtonItem()
        Me.xTMMenuGroupTankReport = New DevComponents.DotNetBar.ButtonItem()
        Me.xBarStatus = New DevComponents.DotNetBar.Bar()
        Me.xTMLableStatus = New DevComponents.DotNetBar.LabelItem()
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem()
        Me.xLabMaxTank = New DevComponents.DotNetBar.LabelItem()
        Me.xHotBackStatus = New DevComponents.DotNetBar.LabelItem()
        Me.xComm = New DevComponents.DotNetBar.ButtonItem()
        Me.xStatusCheckTimer = New System.Windows.Forms.Timer(Me.components)
        Me.xMenuStripTank = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.xStripMenuTankParameter = New System.Windows.Forms.ToolStripMenuItem()
        Me.xStripMenuGaugeAccess = New System.Windows.Forms.ToolStripMenuItem()
        Me.xMenuTankStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.xMenuTankStatusNormal = New System.Windows.Forms.ToolStripMenuItem()
        Me.xMenuTankStatusInput = New System.Windows.Forms.ToolStripMenuItem()
        Me.xMenuTankStatusOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.xMenuTankStatusAuto = New System.Windows.Forms.ToolStripMenuItem()
        Me.xMenuSelectProduct = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.xChangeTempAlert = New System.Windows.Forms.ToolStripMenuItem()
        Me.xMenuHand = New System.Windows.Forms.ToolStripMenuItem()
        Me.xMenuTankCalcator = New System.Windows.Forms.ToolStripMenuItem()
        Me.xCmdUser = New DevComponents.DotNetBar.Command(Me.components)
        Me.UcTest1 = New DalnoLix.TankMonitor.UCTest()
        Me.xConfigHelp = New DalnoLix.TankMonitor.UCConfigHelp()
        Me.xAlertShow = New DalnoLix.TankMonitor.UCAlertShow()
        Me.xMergeContainerConfig.SuspendLayout()
        Me.xMergeContainerAccess.SuspendLayout()
        Me.xMergeContainerView.SuspendLayout()
        Me.RibbonBar6.SuspendLayout()
        Me.xMergeContainerReport.SuspendLayout()
        CType(Me.xBarStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xMenuStripTank.SuspendLayout()
        Me.SuspendLayout()
        '
        'xMergeContainerConfig
        '
        Me.xMergeContainerConfig.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xMergeContainerConfig.Controls.Add(Me.RibbonBar1)
        resources.ApplyResources(Me.xMergeContainerConfig, "xMergeContainerConfig")
        Me.xMergeContainerConfig.MergeRibbonGroupName = "xRibbonGroupConfig"
        Me.xMergeContainerConfig.MergeRibbonTabItemIndex = 2
        Me.xMergeContainerConfig.Name = "xMergeContainerConfig"
        Me.xMergeContainerConfig.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMergeContainerConfig.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMergeContainerConfig.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMergeContainerConfig.Tag = "罐监控"
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        resources.ApplyResources(Me.RibbonBar1, "RibbonBar1")
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xMenuTankMonitorCom, Me.xMenuItemTMMeterConfig, Me.xTMMenuTankParameter, Me.xButtonGlobalConfig, Me.xButtonManualData, Me.xMenuAlert, Me.xMenuAlertFilter, Me.xTMMenuTimer, Me.xTMOptions})
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'xMenuTankMonitorCom
        '
        Me.xMenuTankMonitorCom.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xMenuTankMonitorCom.Command = Me.xCmdCommunication
        Me.xMenuTankMonitorCom.Enabled = False
        Me.xMenuTankMonitorCom.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.rCommunication_24
        Me.xMenuTankMonitorCom.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xMenuTankMonitorCom.Name = "xMenuTankMonitorCom"
        Me.xMenuTankMonitorCom.SubItemsExpandWidth = 14
        Me.xMenuTankMonitorCom.Symbol = ChrW(&HF065)
        Me.xMenuTankMonitorCom.SymbolSize = 20.0!
        resources.ApplyResources(Me.xMenuTankMonitorCom, "xMenuTankMonitorCom")
        '
        'xCmdCommunication
        '
        Me.xCmdCommunication.Name = "xCmdCommunication"
        resources.ApplyResources(Me.xCmdCommunication, "xCmdCommunication")
        '
        'xMenuItemTMMeterConfig
        '
        Me.xMenuItemTMMeterConfig.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xMenuItemTMMeterConfig.Command = Me.xCmdGauge
        Me.xMenuItemTMMeterConfig.Enabled = False
        Me.xMenuItemTMMeterConfig.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.rGauge_24
        Me.xMenuItemTMMeterConfig.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xMenuItemTMMeterConfig.Name = "xMenuItemTMMeterConfig"
        Me.xMenuItemTMMeterConfig.SubItemsExpandWidth = 14
        Me.xMenuItemTMMeterConfig.Symbol = ChrW(&HF01C)
        Me.xMenuItemTMMeterConfig.SymbolSize = 20.0!
        resources.ApplyResources(Me.xMenuItemTMMeterConfig, "xMenuItemTMMeterConfig")
        '
        'xCmdGauge
        '
        Me.xCmdGauge.Name = "xCmdGauge"
        resources.ApplyResources(Me.xCmdGauge, "xCmdGauge")
        '
        'xTMMenuTankParameter
        '
        Me.xTMMenuTankParameter.BeginGroup = True
        Me.xTMMenuTankParameter.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTMMenuTankParameter.Command = Me.xCmdTankParameter
        Me.xTMMenuTankParameter.Enabled = False
        Me.xTMMenuTankParameter.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.rRealConfig_241
        Me.xTMMenuTankParameter.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTMMenuTankParameter.Name = "xTMMenuTankParameter"
        Me.xTMMenuTankParameter.SubItemsExpandWidth = 14
        Me.xTMMenuTankParameter.Symbol = ChrW(&HF013)
        Me.xTMMenuTankParameter.SymbolSize = 20.0!
        resources.ApplyResources(Me.xTMMenuTankParameter, "xTMMenuTankParameter")
        '
        'xCmdTankParameter
        '
        Me.xCmdTankParameter.Name = "xCmdTankParameter"
        resources.ApplyResources(Me.xCmdTankParameter, "xCmdTankParameter")
        Me.xCmdTankParameter.Visible = True
        '
        'xButtonGlobalConfig
        '
        Me.xButtonGlobalConfig.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xButtonGlobalConfig.Enabled = False
        Me.xButtonGlobalConfig.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.rRealConfig_241
        Me.xButtonGlobalConfig.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xButtonGlobalConfig.Name = "xButtonGlobalConfig"
        Me.xButtonGlobalConfig.SubItemsExpandWidth = 14
        Me.xButtonGlobalConfig.Symbol = ChrW(&HF013)
        Me.xButtonGlobalConfig.SymbolSize = 20.0!
        resources.ApplyResources(Me.xButtonGlobalConfig, "xButtonGlobalConfig")
        '
        'xButtonManualData
        '
        Me.xButtonManualData.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xButtonManualData.Enabled = False
        Me.xButtonManualData.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xButtonManualData.Name = "xButtonManualData"
        Me.xButtonManualData.SubItemsExpandWidth = 14
        Me.xButtonManualData.Symbol = ChrW(&HF0A6)
        Me.xButtonManualData.SymbolSize = 20.0!
        resources.ApplyResources(Me.xButtonManualData, "xButtonManualData")
        '
        'xMenuAlert
        '
        Me.xMenuAlert.BeginGroup = True
        Me.xMenuAlert.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xMenuAlert.Enabled = False
        Me.xMenuAlert.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.rAlertConfig_24
        Me.xMenuAlert.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xMenuAlert.Name = "xMenuAlert"
        Me.xMenuAlert.SubItemsExpandWidth = 14
        Me.xMenuAlert.Symbol = ChrW(&HF06A)
        Me.xMenuAlert.SymbolSize = 20.0!
        resources.ApplyResources(Me.xMenuAlert, "xMenuAlert")
        '
        'xMenuAlertFilter
        '
        Me.xMenuAlertFilter.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xMenuAlertFilter.Enabled = False
        Me.xMenuAlertFilter.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.rAlertFilter_24
        Me.xMenuAlertFilter.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xMenuAlertFilter.Name = "xMenuAlertFilter"
        Me.xMenuAlertFilter.SubItemsExpandWidth = 14
        Me.xMenuAlertFilter.Symbol = ChrW(&HF070)
        Me.xMenuAlertFilter.SymbolSize = 20.0!
        resources.ApplyResources(Me.xMenuAlertFilter, "xMenuAlertFilter")
        '
        'xTMMenuTimer
        '
        Me.xTMMenuTimer.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTMMenuTimer.Enabled = False
        Me.xTMMenuTimer.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.rTimerConfig_24
        Me.xTMMenuTimer.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTMMenuTimer.Name = "xTMMenuTimer"
        Me.xTMMenuTimer.SubItemsExpandWidth = 14
        Me.xTMMenuTimer.Symbol = ChrW(&HF017)
        Me.xTMMenuTimer.SymbolSize = 20.0!
        resources.ApplyResources(Me.xTMMenuTimer, "xTMMenuTimer")
        '
        'xTMOptions
        '
        Me.xTMOptions.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTMOptions.Enabled = False
        Me.xTMOptions.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.rSetup_24
        Me.xTMOptions.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTMOptions.Name = "xTMOptions"
        Me.xTMOptions.SubItemsExpandWidth = 14
        Me.xTMOptions.Symbol = ChrW(&HF085)
        Me.xTMOptions.SymbolSize = 20.0!
        resources.ApplyResources(Me.xTMOptions, "xTMOptions")
        '
        'xMergeContainerAccess
        '
        Me.xMergeContainerAccess.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xMergeContainerAccess.Controls.Add(Me.xRibbonBarTask)
        Me.xMergeContainerAccess.Controls.Add(Me.RibbonBar2)
        resources.ApplyResources(Me.xMergeContainerAccess, "xMergeContainerAccess")
        Me.xMergeContainerAccess.MergeRibbonGroupName = "xRibbonGroupAccess"
        Me.xMergeContainerAccess.MergeRibbonTabItemIndex = 4
        Me.xMergeContainerAccess.Name = "xMergeContainerAccess"
        Me.xMergeContainerAccess.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMergeContainerAccess.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMergeContainerAccess.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMergeContainerAccess.Tag = "罐监控"
        '
        'xRibbonBarTask
        '
        Me.xRibbonBarTask.AutoOverflowEnabled = False
        resources.ApplyResources(Me.xRibbonBarTask, "xRibbonBarTask")
        Me.xRibbonBarTask.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarTask.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarTask.ContainerControlProcessDialogKey = True
        Me.xRibbonBarTask.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xMenuTankTask, Me.ButtonItem1, Me.xLPAnalyzer})
        Me.xRibbonBarTask.Name = "xRibbonBarTask"
        Me.xRibbonBarTask.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xRibbonBarTask.Tag = ""
        Me.xRibbonBarTask.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarTask.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarTask.TitleVisible = False
        '
        'xMenuTankTask
        '
        Me.xMenuTankTask.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xMenuTankTask.Enabled = False
        Me.xMenuTankTask.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xMenuTankTask.Name = "xMenuTankTask"
        Me.xMenuTankTask.SubItemsExpandWidth = 14
        Me.xMenuTankTask.Symbol = ChrW(&HF0AE)
        Me.xMenuTankTask.SymbolSize = 20.0!
        resources.ApplyResources(Me.xMenuTankTask, "xMenuTankTask")
        '
        'ButtonItem1
        '
        Me.ButtonItem1.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem1.Enabled = False
        Me.ButtonItem1.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.SubItemsExpandWidth = 14
        Me.ButtonItem1.Symbol = ChrW(&HF073)
        Me.ButtonItem1.SymbolSize = 20.0!
        resources.ApplyResources(Me.ButtonItem1, "ButtonItem1")
        Me.ButtonItem1.Visible = False
        '
        'xLPAnalyzer
        '
        Me.xLPAnalyzer.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xLPAnalyzer.Enabled = False
        Me.xLPAnalyzer.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xLPAnalyzer.Name = "xLPAnalyzer"
        Me.xLPAnalyzer.SubItemsExpandWidth = 14
        Me.xLPAnalyzer.Symbol = ChrW(&HF0D0)
        Me.xLPAnalyzer.SymbolSize = 20.0!
        resources.ApplyResources(Me.xLPAnalyzer, "xLPAnalyzer")
        '
        'RibbonBar2
        '
        Me.RibbonBar2.AutoOverflowEnabled = True
        Me.RibbonBar2.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar2.ContainerControlProcessDialogKey = True
        resources.ApplyResources(Me.RibbonBar2, "RibbonBar2")
        Me.RibbonBar2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xMenuGaugeAccess, Me.xTMMenuTankCalculator, Me.xMenuAlertView, Me.xTMMenuAlertPause, Me.xTMMenuAlertStart, Me.xTMMenuRestart})
        Me.RibbonBar2.Name = "RibbonBar2"
        Me.RibbonBar2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.RibbonBar2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar2.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar2.TitleVisible = False
        '
        'xMenuGaugeAccess
        '
        Me.xMenuGaugeAccess.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xMenuGaugeAccess.Enabled = False
        Me.xMenuGaugeAccess.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.rGaugeAccess_24
        Me.xMenuGaugeAccess.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xMenuGaugeAccess.Name = "xMenuGaugeAccess"
        Me.xMenuGaugeAccess.SubItemsExpandWidth = 14
        Me.xMenuGaugeAccess.Symbol = ChrW(&HF0AD)
        Me.xMenuGaugeAccess.SymbolSize = 20.0!
        resources.ApplyResources(Me.xMenuGaugeAccess, "xMenuGaugeAccess")
        '
        'xTMMenuTankCalculator
        '
        Me.xTMMenuTankCalculator.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTMMenuTankCalculator.Enabled = False
        Me.xTMMenuTankCalculator.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.rTankCalc_24
        Me.xTMMenuTankCalculator.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTMMenuTankCalculator.Name = "xTMMenuTankCalculator"
        Me.xTMMenuTankCalculator.SubItemsExpandWidth = 14
        Me.xTMMenuTankCalculator.Symbol = ChrW(&HF029)
        Me.xTMMenuTankCalculator.SymbolSize = 20.0!
        resources.ApplyResources(Me.xTMMenuTankCalculator, "xTMMenuTankCalculator")
        '
        'xMenuAlertView
        '
        Me.xMenuAlertView.BeginGroup = True
        Me.xMenuAlertView.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xMenuAlertView.Enabled = False
        Me.xMenuAlertView.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.rAlertView_24
        Me.xMenuAlertView.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xMenuAlertView.Name = "xMenuAlertView"
        Me.xMenuAlertView.SubItemsExpandWidth = 14
        Me.xMenuAlertView.Symbol = ChrW(&HF09D)
        Me.xMenuAlertView.SymbolSize = 20.0!
        resources.ApplyResources(Me.xMenuAlertView, "xMenuAlertView")
        Me.xMenuAlertView.Visible = False
        '
        'xTMMenuAlertPause
        '
        Me.xTMMenuAlertPause.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTMMenuAlertPause.Enabled = False
        Me.xTMMenuAlertPause.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTMMenuAlertPause.Name = "xTMMenuAlertPause"
        Me.xTMMenuAlertPause.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(2)
        Me.xTMMenuAlertPause.SubItemsExpandWidth = 14
        Me.xTMMenuAlertPause.Symbol = ChrW(&HF04C)
        Me.xTMMenuAlertPause.SymbolSize = 20.0!
        resources.ApplyResources(Me.xTMMenuAlertPause, "xTMMenuAlertPause")
        '
        'xTMMenuAlertStart
        '
        Me.xTMMenuAlertStart.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTMMenuAlertStart.Checked = True
        Me.xTMMenuAlertStart.Enabled = False
        Me.xTMMenuAlertStart.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTMMenuAlertStart.Name = "xTMMenuAlertStart"
        Me.xTMMenuAlertStart.SubItemsExpandWidth = 14
        Me.xTMMenuAlertStart.Symbol = ChrW(&HF04B)
        Me.xTMMenuAlertStart.SymbolSize = 20.0!
        resources.ApplyResources(Me.xTMMenuAlertStart, "xTMMenuAlertStart")
        '
        'xTMMenuRestart
        '
        Me.xTMMenuRestart.BeginGroup = True
        Me.xTMMenuRestart.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTMMenuRestart.Enabled = False
        Me.xTMMenuRestart.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTMMenuRestart.Name = "xTMMenuRestart"
        Me.xTMMenuRestart.SubItemsExpandWidth = 14
        Me.xTMMenuRestart.Symbol = ChrW(&HF01E)
        Me.xTMMenuRestart.SymbolSize = 20.0!
        resources.ApplyResources(Me.xTMMenuRestart, "xTMMenuRestart")
        '
        'xMergeContainerView
        '
        Me.xMergeContainerView.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xMergeContainerView.Controls.Add(Me.RibbonBar6)
        Me.xMergeContainerView.Controls.Add(Me.RibbonBar3)
        resources.ApplyResources(Me.xMergeContainerView, "xMergeContainerView")
        Me.xMergeContainerView.MergeRibbonGroupName = "xRibbonGroupView"
        Me.xMergeContainerView.MergeRibbonTabItemIndex = 3
        Me.xMergeContainerView.Name = "xMergeContainerView"
        Me.xMergeContainerView.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMergeContainerView.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMergeContainerView.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMergeContainerView.Tag = "罐监控"
        '
        'RibbonBar6
        '
        Me.RibbonBar6.AutoOverflowEnabled = True
        Me.RibbonBar6.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar6.ContainerControlProcessDialogKey = True
        Me.RibbonBar6.Controls.Add(Me.xProduct)
        resources.ApplyResources(Me.RibbonBar6, "RibbonBar6")
        Me.RibbonBar6.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1, Me.xContainerProduct, Me.ItemContainer3, Me.ItemContainer4})
        Me.RibbonBar6.Name = "RibbonBar6"
        Me.RibbonBar6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.RibbonBar6.TitleStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.RibbonBar6.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar6.TitleStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.RibbonBar6.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar6.TitleVisible = False
        '
        'xProduct
        '
        Me.xProduct.BackColor = System.Drawing.Color.WhiteSmoke
        '
        '
        '
        Me.xProduct.BackgroundStyle.Class = "TextBoxBorder"
        Me.xProduct.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xProduct.ButtonDropDown.Visible = True
        resources.ApplyResources(Me.xProduct, "xProduct")
        Me.xProduct.Name = "xProduct"
        Me.xProduct.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.xCmbTankGroup})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        resources.ApplyResources(Me.LabelItem1, "LabelItem1")
        '
        'xCmbTankGroup
        '
        Me.xCmbTankGroup.ComboWidth = 120
        Me.xCmbTankGroup.DropDownHeight = 106
        Me.xCmbTankGroup.ItemHeight = 16
        Me.xCmbTankGroup.Name = "xCmbTankGroup"
        resources.ApplyResources(Me.xCmbTankGroup, "xCmbTankGroup")
        '
        'xContainerProduct
        '
        Me.xContainerProduct.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xContainerProduct.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.xContainerProduct.Name = "xContainerProduct"
        Me.xContainerProduct.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xLabProduct, Me.ControlContainerItem1})
        Me.xContainerProduct.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xLabProduct
        '
        Me.xLabProduct.Name = "xLabProduct"
        resources.ApplyResources(Me.xLabProduct, "xLabProduct")
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = True
        Me.ControlContainerItem1.Control = Me.xProduct
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        resources.ApplyResources(Me.ControlContainerItem1, "ControlContainerItem1")
        '
        'ItemContainer3
        '
        Me.ItemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem2, Me.xTankStatus})
        Me.ItemContainer3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'LabelItem2
        '
        Me.LabelItem2.Name = "LabelItem2"
        resources.ApplyResources(Me.LabelItem2, "LabelItem2")
        '
        'xTankStatus
        '
        Me.xTankStatus.ComboWidth = 100
        Me.xTankStatus.DropDownHeight = 106
        Me.xTankStatus.ItemHeight = 16
        Me.xTankStatus.Name = "xTankStatus"
        resources.ApplyResources(Me.xTankStatus, "xTankStatus")
        '
        'ItemContainer4
        '
        Me.ItemContainer4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer4.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer4.Name = "ItemContainer4"
        Me.ItemContainer4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem4, Me.xCmbTank})
        Me.ItemContainer4.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer4.Visible = False
        '
        'LabelItem4
        '
        Me.LabelItem4.Name = "LabelItem4"
        resources.ApplyResources(Me.LabelItem4, "LabelItem4")
        '
        'xCmbTank
        '
        Me.xCmbTank.ComboWidth = 100
        Me.xCmbTank.DropDownHeight = 106
        Me.xCmbTank.ItemHeight = 16
        Me.xCmbTank.Name = "xCmbTank"
        resources.ApplyResources(Me.xCmbTank, "xCmbTank")
        '
        'RibbonBar3
        '
        Me.RibbonBar3.AutoOverflowEnabled = True
        Me.RibbonBar3.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar3.ContainerControlProcessDialogKey = True
        resources.ApplyResources(Me.RibbonBar3, "RibbonBar3")
        Me.RibbonBar3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xTMMenuMultiView, Me.xTMMenuSingleView, Me.xMenuTableView, Me.xTMFlowView, Me.xMenuAnalyzeView, Me.xMultiProfile, Me.xMultiPressView, Me.xViewShellTem})
        Me.RibbonBar3.Name = "RibbonBar3"
        Me.RibbonBar3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.RibbonBar3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar3.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar3.TitleVisible = False
        '
        'xTMMenuMultiView
        '
        Me.xTMMenuMultiView.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTMMenuMultiView.Enabled = False
        Me.xTMMenuMultiView.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTMMenuMultiView.Name = "xTMMenuMultiView"
        Me.xTMMenuMultiView.SubItemsExpandWidth = 14
        Me.xTMMenuMultiView.Symbol = ChrW(&HF00A)
        Me.xTMMenuMultiView.SymbolSize = 20.0!
        resources.ApplyResources(Me.xTMMenuMultiView, "xTMMenuMultiView")
        '
        'xTMMenuSingleView
        '
        Me.xTMMenuSingleView.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTMMenuSingleView.Enabled = False
        Me.xTMMenuSingleView.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTMMenuSingleView.Name = "xTMMenuSingleView"
        Me.xTMMenuSingleView.SubItemsExpandWidth = 14
        Me.xTMMenuSingleView.Symbol = ChrW(&HF0C3)
        Me.xTMMenuSingleView.SymbolSize = 20.0!
        resources.ApplyResources(Me.xTMMenuSingleView, "xTMMenuSingleView")
        '
        'xMenuTableView
        '
        Me.xMenuTableView.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xMenuTableView.Enabled = False
        Me.xMenuTableView.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xMenuTableView.Name = "xMenuTableView"
        Me.xMenuTableView.SubItemsExpandWidth = 14
        Me.xMenuTableView.Symbol = ChrW(&HF022)
        Me.xMenuTableView.SymbolSize = 20.0!
        resources.ApplyResources(Me.xMenuTableView, "xMenuTableView")
        '
        'xTMFlowView
        '
        Me.xTMFlowView.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTMFlowView.Enabled = False
        Me.xTMFlowView.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTMFlowView.Name = "xTMFlowView"
        Me.xTMFlowView.SubItemsExpandWidth = 14
        Me.xTMFlowView.Symbol = ChrW(&HF012)
        Me.xTMFlowView.SymbolSize = 20.0!
        resources.ApplyResources(Me.xTMFlowView, "xTMFlowView")
        '
        'xMenuAnalyzeView
        '
        Me.xMenuAnalyzeView.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xMenuAnalyzeView.Enabled = False
        Me.xMenuAnalyzeView.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xMenuAnalyzeView.Name = "xMenuAnalyzeView"
        Me.xMenuAnalyzeView.SubItemsExpandWidth = 14
        Me.xMenuAnalyzeView.Symbol = ChrW(&HF080)
        Me.xMenuAnalyzeView.SymbolSize = 20.0!
        resources.ApplyResources(Me.xMenuAnalyzeView, "xMenuAnalyzeView")
        '
        'xMultiProfile
        '
        Me.xMultiProfile.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xMultiProfile.Enabled = False
        Me.xMultiProfile.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xMultiProfile.Name = "xMultiProfile"
        Me.xMultiProfile.SubItemsExpandWidth = 14
        Me.xMultiProfile.Symbol = ChrW(&HF03B)
        Me.xMultiProfile.SymbolSize = 20.0!
        resources.ApplyResources(Me.xMultiProfile, "xMultiProfile")
        '
        'xMultiPressView
        '
        Me.xMultiPressView.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xMultiPressView.Enabled = False
        Me.xMultiPressView.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xMultiPressView.Name = "xMultiPressView"
        Me.xMultiPressView.SubItemsExpandWidth = 14
        Me.xMultiPressView.Symbol = ChrW(&HF0CE)
        Me.xMultiPressView.SymbolSize = 20.0!
        resources.ApplyResources(Me.xMultiPressView, "xMultiPressView")
        '
        'xViewShellTem
        '
        Me.xViewShellTem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xViewShellTem.Enabled = False
        Me.xViewShellTem.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xViewShellTem.Name = "xViewShellTem"
        Me.xViewShellTem.SubItemsExpandWidth = 14
        Me.xViewShellTem.Symbol = ChrW(&HF00A)
        Me.xViewShellTem.SymbolSize = 20.0!
        resources.ApplyResources(Me.xViewShellTem, "xViewShellTem")
        '
        'xMergeContainerReport
        '
        Me.xMergeContainerReport.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xMergeContainerReport.Controls.Add(Me.RibbonBar4)
        Me.xMergeContainerReport.Controls.Add(Me.RibbonBar5)
        resources.ApplyResources(Me.xMergeContainerReport, "xMergeContainerReport")
        Me.xMergeContainerReport.MergeIntoRibbonTabItemName = "xRibbonTabItemReportAndquery"
        Me.xMergeContainerReport.MergeRibbonGroupName = "xRibbonGroupQuery"
        Me.xMergeContainerReport.MergeRibbonTabItemIndex = 5
        Me.xMergeContainerReport.Name = "xMergeContainerReport"
        Me.xMergeContainerReport.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMergeContainerReport.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMergeContainerReport.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xMergeContainerReport.Tag = "罐监控"
        '
        'RibbonBar4
        '
        Me.RibbonBar4.AutoOverflowEnabled = True
        Me.RibbonBar4.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar4.ContainerControlProcessDialogKey = True
        resources.ApplyResources(Me.RibbonBar4, "RibbonBar4")
        Me.RibbonBar4.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xTMHistoryView, Me.xTankHistoryView, Me.xTMMenuAlertSearch, Me.xGuageAccessView, Me.xTMMenuTankRunTime, Me.xDensityHistory})
        Me.RibbonBar4.Name = "RibbonBar4"
        Me.RibbonBar4.ResizeOrderIndex = 410
        Me.RibbonBar4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.RibbonBar4.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar4.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar4.TitleVisible = False
        '
        'xTMHistoryView
        '
        Me.xTMHistoryView.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTMHistoryView.Enabled = False
        Me.xTMHistoryView.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTMHistoryView.Name = "xTMHistoryView"
        Me.xTMHistoryView.SubItemsExpandWidth = 14
        Me.xTMHistoryView.Symbol = ChrW(&HF03A)
        Me.xTMHistoryView.SymbolSize = 20.0!
        resources.ApplyResources(Me.xTMHistoryView, "xTMHistoryView")
        '
        'xTankHistoryView
        '
        Me.xTankHistoryView.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTankHistoryView.Enabled = False
        Me.xTankHistoryView.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTankHistoryView.Name = "xTankHistoryView"
        Me.xTankHistoryView.SubItemsExpandWidth = 14
        Me.xTankHistoryView.Symbol = ChrW(&HF03E)
        Me.xTankHistoryView.SymbolSize = 20.0!
        resources.ApplyResources(Me.xTankHistoryView, "xTankHistoryView")
        '
        'xTMMenuAlertSearch
        '
        Me.xTMMenuAlertSearch.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTMMenuAlertSearch.Enabled = False
        Me.xTMMenuAlertSearch.Image = Global.DalnoLix.TankMonitor.My.Resources.Resources.rAlertSearch_24
        Me.xTMMenuAlertSearch.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTMMenuAlertSearch.Name = "xTMMenuAlertSearch"
        Me.xTMMenuAlertSearch.SubItemsExpandWidth = 14
        Me.xTMMenuAlertSearch.Symbol = ChrW(&HF0CB)
        Me.xTMMenuAlertSearch.SymbolSize = 20.0!
        resources.ApplyResources(Me.xTMMenuAlertSearch, "xTMMenuAlertSearch")
        '
        'xGuageAccessView
        '
        Me.xGuageAccessView.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xGuageAccessView.Enabled = False
        Me.xGuageAccessView.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xGuageAccessView.Name = "xGuageAccessView"
        Me.xGuageAccessView.SubItemsExpandWidth = 14
        Me.xGuageAccessView.Symbol = ChrW(&HF03A)
        Me.xGuageAccessView.SymbolSize = 20.0!
        resources.ApplyResources(Me.xGuageAccessView, "xGuageAccessView")
        '
        'xTMMenuTankRunTime
        '
        Me.xTMMenuTankRunTime.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTMMenuTankRunTime.Enabled = False
        Me.xTMMenuTankRunTime.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTMMenuTankRunTime.Name = "xTMMenuTankRunTime"
        Me.xTMMenuTankRunTime.SubItemsExpandWidth = 14
        Me.xTMMenuTankRunTime.Symbol = ChrW(&HF016)
        Me.xTMMenuTankRunTime.SymbolSize = 20.0!
        resources.ApplyResources(Me.xTMMenuTankRunTime, "xTMMenuTankRunTime")
        '
        'xDensityHistory
        '
        Me.xDensityHistory.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xDensityHistory.Enabled = False
        Me.xDensityHistory.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xDensityHistory.Name = "xDensityHistory"
        Me.xDensityHistory.SubItemsExpandWidth = 14
        Me.xDensityHistory.Symbol = ChrW(&HF080)
        Me.xDensityHistory.SymbolSize = 20.0!
        resources.ApplyResources(Me.xDensityHistory, "xDensityHistory")
        '
        'RibbonBar5
        '
        Me.RibbonBar5.AutoOverflowEnabled = True
        Me.RibbonBar5.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar5.ContainerControlProcessDialogKey = True
        resources.ApplyResources(Me.RibbonBar5, "RibbonBar5")
        Me.RibbonBar5.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xTMMenuSinglTankReport, Me.xTMMenuProductTaskReport, Me.xTMMenuGroupTankReport})
        Me.RibbonBar5.Name = "RibbonBar5"
        Me.RibbonBar5.ResizeOrderIndex = 430
        Me.RibbonBar5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.RibbonBar5.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar5.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar5.TitleVisible = False
        '
        'xTMMenuSinglTankReport
        '
        Me.xTMMenuSinglTankReport.BeginGroup = True
        Me.xTMMenuSinglTankReport.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTMMenuSinglTankReport.Enabled = False
        Me.xTMMenuSinglTankReport.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTMMenuSinglTankReport.Name = "xTMMenuSinglTankReport"
        Me.xTMMenuSinglTankReport.SubItemsExpandWidth = 14
        Me.xTMMenuSinglTankReport.Symbol = ChrW(&HF016)
        Me.xTMMenuSinglTankReport.SymbolSize = 20.0!
        resources.ApplyResources(Me.xTMMenuSinglTankReport, "xTMMenuSinglTankReport")
        '
        'xTMMenuProductTaskReport
        '
        Me.xTMMenuProductTaskReport.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTMMenuProductTaskReport.Enabled = False
        Me.xTMMenuProductTaskReport.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTMMenuProductTaskReport.Name = "xTMMenuProductTaskReport"
        Me.xTMMenuProductTaskReport.SubItemsExpandWidth = 14
        Me.xTMMenuProductTaskReport.Symbol = ChrW(&HF016)
        Me.xTMMenuProductTaskReport.SymbolSize = 20.0!
        resources.ApplyResources(Me.xTMMenuProductTaskReport, "xTMMenuProductTaskReport")
        '
        'xTMMenuGroupTankReport
        '
        Me.xTMMenuGroupTankReport.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xTMMenuGroupTankReport.Enabled = False
        Me.xTMMenuGroupTankReport.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xTMMenuGroupTankReport.Name = "xTMMenuGroupTankReport"
        Me.xTMMenuGroupTankReport.SubItemsExpandWidth = 14
        Me.xTMMenuGroupTankReport.Symbol = ChrW(&HF016)
        Me.xTMMenuGroupTankReport.SymbolSize = 20.0!
        resources.ApplyResources(Me.xTMMenuGroupTankReport, "xTMMenuGroupTankReport")
        '
        'xBarStatus
        '
        Me.xBarStatus.AntiAlias = True
        Me.xBarStatus.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        resources.ApplyResources(Me.xBarStatus, "xBarStatus")
        Me.xBarStatus.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xTMLableStatus, Me.LabelItem3, Me.xLabMaxTank, Me.xHotBackStatus, Me.xComm})
        Me.xBarStatus.Name = "xBarStatus"
        Me.xBarStatus.Stretch = True
        Me.xBarStatus.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xBarStatus.TabStop = False
        '
        'xTMLableStatus
        '
        Me.xTMLableStatus.Name = "xTMLableStatus"
        resources.ApplyResources(Me.xTMLableStatus, "xTMLableStatus")
        '
        'LabelItem3
        '
        Me.LabelItem3.Name = "LabelItem3"
        resources.ApplyResources(Me.LabelItem3, "LabelItem3")
        '
        'xLabMaxTank
        '
        Me.xLabMaxTank.Name = "xLabMaxTank"
        resources.ApplyResources(Me.xLabMaxTank, "xLabMaxTank")
        '
        'xHotBackStatus
        '
        Me.xHotBackStatus.BeginGroup = True
        Me.xHotBackStatus.Name = "xHotBackStatus"
        resources.ApplyResources(Me.xHotBackStatus, "xHotBackStatus")
        '
        'xComm
        '
        Me.xComm.BeginGroup = True
        Me.xComm.Name = "xComm"
        Me.xComm.PopupWidth = 300
        resources.ApplyResources(Me.xComm, "xComm")
        Me.xComm.Visible = False
        '
        'xStatusCheckTimer
        '
        Me.xStatusCheckTimer.Interval = 5000
        '
        'xMenuStripTank
        '
        Me.xMenuStripTank.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xStripMenuTankParameter, Me.xStripMenuGaugeAccess, Me.xMenuTankStatus, Me.xMenuSelectProduct, Me.xChangeTempAlert, Me.xMenuHand, Me.xMenuTankCalcator})
        Me.xMenuStripTank.Name = "xMenuStrip1"
        resources.ApplyResources(Me.xMenuStripTank, "xMenuStripTank")
        '
        'xStripMenuTankParameter
        '
        Me.xStripMenuTankParameter.Name = "xStripMenuTankParameter"
        resources.ApplyResources(Me.xStripMenuTankParameter, "xStripMenuTankParameter")
        Me.xStripMenuTankParameter.Tag = "DalnoLix.TankMonitor.Base.RealConfig"
        '
        'xStripMenuGaugeAccess
        '
        Me.xStripMenuGaugeAccess.Name = "xStripMenuGaugeAccess"
        resources.ApplyResources(Me.xStripMenuGaugeAccess, "xStripMenuGaugeAccess")
        Me.xStripMenuGaugeAccess.Tag = "DalnoLix.TankMonitor.Access.GaugeAccess"
        '
        'xMenuTankStatus
        '
        Me.xMenuTankStatus.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xMenuTankStatusNormal, Me.xMenuTankStatusInput, Me.xMenuTankStatusOutput, Me.xMenuTankStatusAuto})
        Me.xMenuTankStatus.Name = "xMenuTankStatus"
        resources.ApplyResources(Me.xMenuTankStatus, "xMenuTankStatus")
        Me.xMenuTankStatus.Tag = "DalnoLix.TankMonitor.Base.RealConfig.Status"
        '
        'xMenuTankStatusNormal
        '
        Me.xMenuTankStatusNormal.Checked = True
        Me.xMenuTankStatusNormal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.xMenuTankStatusNormal.Name = "xMenuTankStatusNormal"
        resources.ApplyResources(Me.xMenuTankStatusNormal, "xMenuTankStatusNormal")
        '
        'xMenuTankStatusInput
        '
        Me.xMenuTankStatusInput.Name = "xMenuTankStatusInput"
        resources.ApplyResources(Me.xMenuTankStatusInput, "xMenuTankStatusInput")
        '
        'xMenuTankStatusOutput
        '
        Me.xMenuTankStatusOutput.Name = "xMenuTankStatusOutput"
        resources.ApplyResources(Me.xMenuTankStatusOutput, "xMenuTankStatusOutput")
        '
        'xMenuTankStatusAuto
        '
        Me.xMenuTankStatusAuto.Name = "xMenuTankStatusAuto"
        resources.ApplyResources(Me.xMenuTankStatusAuto, "xMenuTankStatusAuto")
        '
        'xMenuSelectProduct
        '
        Me.xMenuSelectProduct.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.xMenuSelectProduct.Name = "xMenuSelectProduct"
        resources.ApplyResources(Me.xMenuSelectProduct, "xMenuSelectProduct")
        Me.xMenuSelectProduct.Tag = "DalnoLix.TankMonitor.Base.RealConfig.ProductAndDensity"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'xChangeTempAlert
        '
        Me.xChangeTempAlert.Name = "xChangeTempAlert"
        resources.ApplyResources(Me.xChangeTempAlert, "xChangeTempAlert")
        Me.xChangeTempAlert.Tag = "DalnoLix.TankMonitor.Base.AlertConfig.Update"
        '
        'xMenuHand
        '
        Me.xMenuHand.Name = "xMenuHand"
        resources.ApplyResources(Me.xMenuHand, "xMenuHand")
        Me.xMenuHand.Tag = "DalnoLix.TankMonitor.Base.ManualData"
        '
        'xMenuTankCalcator
        '
        Me.xMenuTankCalcator.Name = "xMenuTankCalcator"
        resources.ApplyResources(Me.xMenuTankCalcator, "xMenuTankCalcator")
        Me.xMenuTankCalcator.Tag = "DalnoLix.TankMonitor.Access.TankCalculator"
        '
        'xCmdUser
        '
        Me.xCmdUser.Name = "xCmdUser"
        resources.ApplyResources(Me.xCmdUser, "xCmdUser")
        Me.xCmdUser.Visible = True
        '
        'UcTest1
        '
        resources.ApplyResources(Me.UcTest1, "UcTest1")
        Me.UcTest1.Name = "UcTest1"
        Me.UcTest1.Tag = "测试显示"
        '
        'xConfigHelp
        '
        resources.ApplyResources(Me.xConfigHelp, "xConfigHelp")
        Me.xConfigHelp.Name = "xConfigHelp"
        Me.xConfigHelp.Tag = "罐监控配置向导"
        '
        'xAlertShow
        '
        resources.ApplyResources(Me.xAlertShow, "xAlertShow")
        Me.xAlertShow.mHalt = False
        Me.xAlertShow.mLoaded = False
        Me.xAlertShow.Name = "xAlertShow"
        Me.xAlertShow.Tag = "报警显示"
        '
        'FMTMMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.UcTest1)
        Me.Controls.Add(Me.xConfigHelp)
        Me.Controls.Add(Me.xBarStatus)
        Me.Controls.Add(Me.xMergeContainerReport)
        Me.Controls.Add(Me.xMergeContainerConfig)
        Me.Controls.Add(Me.xAlertShow)
        Me.Controls.Add(Me.xMergeContainerAccess)
        Me.Controls.Add(Me.xMergeContainerView)
        Me.DoubleBuffered = True
        Me.Name = "FMTMMain"
        Me.xMergeContainerConfig.ResumeLayout(False)
        Me.xMergeContainerAccess.ResumeLayout(False)
        Me.xMergeContainerView.ResumeLayout(False)
        Me.RibbonBar6.ResumeLayout(False)
        Me.xMergeContainerReport.ResumeLayout(False)
        CType(Me.xBarStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xMenuStripTank.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xMergeContainerConfig As DevComponents.DotNetBar.RibbonBarMergeContainer
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xMenuTankMonitorCom As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xMenuItemTMMeterConfig As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTMMenuTankParameter As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xMenuAlert As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xMenuAlertFilter As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTMMenuTimer As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTMOptions As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xMergeContainerAccess As DevComponents.DotNetBar.RibbonBarMergeContainer
    Friend WithEvents RibbonBar2 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xTMMenuTankCalculator As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xRibbonBarTask As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xMenuTankTask As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xMenuAlertView As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTMMenuAlertPause As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTMMenuRestart As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xMergeContainerView As DevComponents.DotNetBar.RibbonBarMergeContainer
    Friend WithEvents RibbonBar3 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xTMMenuMultiView As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTMMenuSingleView As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xMenuTableView As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xMenuAnalyzeView As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTMMenuAlertStart As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTMFlowView As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xMergeContainerReport As DevComponents.DotNetBar.RibbonBarMergeContainer
    Friend WithEvents RibbonBar4 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xTMHistoryView As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTankHistoryView As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTMMenuAlertSearch As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xGuageAccessView As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar5 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xTMMenuSinglTankReport As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTMMenuProductTaskReport As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTMMenuGroupTankReport As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xTMMenuTankRunTime As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar6 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xCmbTankGroup As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents xLabProduct As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xTankStatus As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents xBarStatus As DevComponents.DotNetBar.Bar
    Friend WithEvents xTMLableStatus As DevComponents.DotNetBar.LabelItem
    Friend WithEvents LabelItem3 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xLabMaxTank As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xHotBackStatus As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xComm As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xStatusCheckTimer As System.Windows.Forms.Timer
    Friend WithEvents xAlertShow As UCAlertShow
    Friend WithEvents xStripMenuGaugeAccess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xMenuTankStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xMenuTankStatusNormal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xMenuTankStatusInput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xMenuTankStatusOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xMenuTankStatusAuto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xMenuSelectProduct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents xProduct As DevComponents.DotNetBar.Controls.ComboTree
    Friend WithEvents xButtonGlobalConfig As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xConfigHelp As UCConfigHelp
    Friend WithEvents xCmdCommunication As DevComponents.DotNetBar.Command
    Friend WithEvents xCmdGauge As DevComponents.DotNetBar.Command
    Protected WithEvents xContainerProduct As DevComponents.DotNetBar.ItemContainer
    Public WithEvents xMenuGaugeAccess As DevComponents.DotNetBar.ButtonItem
    Public WithEvents xMenuStripTank As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ItemContainer4 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem4 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xCmbTank As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents xMultiProfile As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents UcTest1 As UCTest
    Friend WithEvents xButtonManualData As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xStripMenuTankParameter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xMultiPressView As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xChangeTempAlert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xMenuHand As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xMenuTankCalcator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xDensityHistory As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xLPAnalyzer As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xViewShellTem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xCmdUser As DevComponents.DotNetBar.Command
    Friend WithEvents xCmdTankParameter As DevComponents.DotNetBar.Command
End Class

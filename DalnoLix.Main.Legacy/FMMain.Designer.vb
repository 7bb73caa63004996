Partial Class FMMain
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMMain))
        Me.xRibbonControl = New DevComponents.DotNetBar.RibbonControl()
        Me.xRibbonSystemPanel = New DevComponents.DotNetBar.RibbonPanel()
        Me.xRibbonSystem3 = New DevComponents.DotNetBar.RibbonBar()
        Me.mnu2Car = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuItemTrain = New DevComponents.DotNetBar.ButtonItem()
        Me.mnu2Ship = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar2 = New DevComponents.DotNetBar.RibbonBar()
        Me.mnu2Provider = New DevComponents.DotNetBar.ButtonItem()
        Me.mnu2Client = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.mnuSystemMyOption = New DevComponents.DotNetBar.ButtonItem()
        Me.mnu2Dept = New DevComponents.DotNetBar.ButtonItem()
        Me.xCmdDempartment = New DevComponents.DotNetBar.Command(Me.components)
        Me.mnu2Operator = New DevComponents.DotNetBar.ButtonItem()
        Me.xCmdUser = New DevComponents.DotNetBar.Command(Me.components)
        Me.mnu2GoodsInfo = New DevComponents.DotNetBar.ButtonItem()
        Me.xMenuTankGroup = New DevComponents.DotNetBar.ButtonItem()
        Me.mnu2Tank = New DevComponents.DotNetBar.ButtonItem()
        Me.xCmdTank = New DevComponents.DotNetBar.Command(Me.components)
        Me.RibbonPanel1 = New DevComponents.DotNetBar.RibbonPanel()
        Me.RibbonBar3 = New DevComponents.DotNetBar.RibbonBar()
        Me.xQueryMessage = New DevComponents.DotNetBar.ButtonItem()
        Me.xSystem = New DevComponents.DotNetBar.ApplicationButton()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer()
        Me.menuFirst = New DevComponents.DotNetBar.ButtonItem()
        Me.menuConnectionSetup = New DevComponents.DotNetBar.ButtonItem()
        Me.menuDBBack = New DevComponents.DotNetBar.ButtonItem()
        Me.xSysClearHistory = New DevComponents.DotNetBar.ButtonItem()
        Me.mnu2Log = New DevComponents.DotNetBar.ButtonItem()
        Me.xToolStripMenuItemReg = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuLocalHelp = New DevComponents.DotNetBar.ButtonItem()
        Me.xCmdHelp = New DevComponents.DotNetBar.Command(Me.components)
        Me.mnu2About = New DevComponents.DotNetBar.ButtonItem()
        Me.GalleryContainer1 = New DevComponents.DotNetBar.GalleryContainer()
        Me.labelItem8 = New DevComponents.DotNetBar.LabelItem()
        Me.xMenuCommView = New DevComponents.DotNetBar.ButtonItem()
        Me.xCalcTool = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer5 = New DevComponents.DotNetBar.ItemContainer()
        Me.xBtnLogin2 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnu2Exit = New DevComponents.DotNetBar.ButtonItem()
        Me.xRibbonTabSystemConfig = New DevComponents.DotNetBar.RibbonTabItem()
        Me.xRibbonGroupConfig = New DevComponents.DotNetBar.RibbonTabItemGroup()
        Me.xRibbonTabItemReportAndquery = New DevComponents.DotNetBar.RibbonTabItem()
        Me.xRibbonGroupQuery = New DevComponents.DotNetBar.RibbonTabItemGroup()
        Me.xLabCaption = New DevComponents.DotNetBar.LabelItem()
        Me.xBtnLogin = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuFileModifyPassword = New DevComponents.DotNetBar.ButtonItem()
        Me.xCmdModifyPassword = New DevComponents.DotNetBar.Command(Me.components)
        Me.xWorkShift = New DevComponents.DotNetBar.ButtonItem()
        Me.xSwitchCaption = New DevComponents.DotNetBar.SwitchButtonItem()
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem()
        Me.xShowNowTime = New DevComponents.DotNetBar.ButtonItem()
        Me.xRibbonGroupView = New DevComponents.DotNetBar.RibbonTabItemGroup()
        Me.xRibbonGroupAccess = New DevComponents.DotNetBar.RibbonTabItemGroup()
        Me.xRibbonGroupExport = New DevComponents.DotNetBar.RibbonTabItemGroup()
        Me.xRibbonGroupAddIns = New DevComponents.DotNetBar.RibbonTabItemGroup()
        Me.ItemContainer4 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItem12 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem13 = New DevComponents.DotNetBar.ButtonItem()
        Me.xStyleManager = New DevComponents.DotNetBar.StyleManager(Me.components)
        Me.xRibbonBarCaption = New DevComponents.DotNetBar.RibbonBar()
        Me.xUserCaption = New DevComponents.DotNetBar.LabelX()
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.PanelDockContainer1 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.DockContainerItem1 = New DevComponents.DotNetBar.DockContainerItem()
        Me.xBarManager = New DevComponents.DotNetBar.DotNetBarManager(Me.components)
        Me.xDockSiteBottom = New DevComponents.DotNetBar.DockSite()
        Me.xDockBarBottom = New DevComponents.DotNetBar.Bar()
        Me.xDockSiteLeft = New DevComponents.DotNetBar.DockSite()
        Me.xDockBarLeft = New DevComponents.DotNetBar.Bar()
        Me.xMessage = New DalnoLix.Main.UCMessage()
        Me.DockSite2 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite8 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite5 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite6 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite7 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite3 = New DevComponents.DotNetBar.DockSite()
        Me.DockContainerItem3 = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockContainerItem5 = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockContainerItem4 = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockContainerItem2 = New DevComponents.DotNetBar.DockContainerItem()
        Me.xBarStatus = New DevComponents.DotNetBar.Bar()
        Me.xCommPanel = New DevComponents.DotNetBar.ItemPanel()
        Me.xLabelSystem = New DevComponents.DotNetBar.LabelItem()
        Me.labValid = New DevComponents.DotNetBar.LabelItem()
        Me.xHelp = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.xCmdConfigEnd = New DevComponents.DotNetBar.Command(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.TabStrip1 = New DevComponents.DotNetBar.TabStrip()
        Me.TabItem2 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.xTimerShowTime = New System.Windows.Forms.Timer(Me.components)
        Me.DockContainerItem6 = New DevComponents.DotNetBar.DockContainerItem()
        Me.xTimerCheckComm = New System.Windows.Forms.Timer(Me.components)
        Me.xCmdTankGroup = New DevComponents.DotNetBar.Command(Me.components)
        Me.xCmdProduct = New DevComponents.DotNetBar.Command(Me.components)
        Me.xRibbonControl.SuspendLayout()
        Me.xRibbonSystemPanel.SuspendLayout()
        Me.RibbonPanel1.SuspendLayout()
        Me.xRibbonBarCaption.SuspendLayout()
        Me.xDockSiteBottom.SuspendLayout()
        CType(Me.xDockBarBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xDockSiteLeft.SuspendLayout()
        CType(Me.xDockBarLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xDockBarLeft.SuspendLayout()
        CType(Me.xBarStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xBarStatus.SuspendLayout()
        Me.SuspendLayout()
        'xRibbonControl
        Me.xRibbonControl.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xRibbonControl.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonControl.CanCustomize = False
        Me.xRibbonControl.Controls.Add(Me.xRibbonSystemPanel)
        Me.xRibbonControl.Controls.Add(Me.RibbonPanel1)
        Me.xRibbonControl.DefaultGroupFont = New System.Drawing.Font("新宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xRibbonControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.xRibbonControl.ForeColor = System.Drawing.Color.Black
        Me.xRibbonControl.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xSystem, Me.xRibbonTabSystemConfig, Me.xRibbonTabItemReportAndquery, Me.xLabCaption, Me.xBtnLogin, Me.xSwitchCaption, Me.ButtonItem2, Me.xShowNowTime})
        Me.xRibbonControl.KeyTipsFont = New System.Drawing.Font("Tahoma", 7.0!)
        Me.xRibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.xRibbonControl.MdiSystemItemVisible = False
        Me.xRibbonControl.Name = "xRibbonControl"
        Me.xRibbonControl.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.xRibbonControl.Size = New System.Drawing.Size(2371, 94)
        Me.xRibbonControl.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xRibbonControl.SystemText.MaximizeRibbonText = "&Maximize the Ribbon"
        Me.xRibbonControl.SystemText.MinimizeRibbonText = "Mi&nimize the Ribbon"
        Me.xRibbonControl.SystemText.QatAddItemText = "&Add to Quick Access Toolbar"
        Me.xRibbonControl.SystemText.QatCustomizeMenuLabel = "<b>Customize Quick Access Toolbar</b>"
        Me.xRibbonControl.SystemText.QatCustomizeText = "&Customize Quick Access Toolbar..."
        Me.xRibbonControl.SystemText.QatDialogAddButton = "&Add >>"
        Me.xRibbonControl.SystemText.QatDialogCancelButton = "Cancel"
        Me.xRibbonControl.SystemText.QatDialogCaption = "Customize Quick Access Toolbar"
        Me.xRibbonControl.SystemText.QatDialogCategoriesLabel = "&Choose commands from:"
        Me.xRibbonControl.SystemText.QatDialogOkButton = "OK"
        Me.xRibbonControl.SystemText.QatDialogPlacementCheckbox = "&Place Quick Access Toolbar below the Ribbon"
        Me.xRibbonControl.SystemText.QatDialogRemoveButton = "&Remove"
        Me.xRibbonControl.SystemText.QatPlaceAboveRibbonText = "&Place Quick Access Toolbar above the Ribbon"
        Me.xRibbonControl.SystemText.QatPlaceBelowRibbonText = "&Place Quick Access Toolbar below the Ribbon"
        Me.xRibbonControl.SystemText.QatRemoveItemText = "&Remove from Quick Access Toolbar"
        Me.xRibbonControl.TabGroupHeight = 14
        Me.xRibbonControl.TabGroups.AddRange(New DevComponents.DotNetBar.RibbonTabItemGroup() {Me.xRibbonGroupConfig, Me.xRibbonGroupView, Me.xRibbonGroupAccess, Me.xRibbonGroupQuery, Me.xRibbonGroupExport, Me.xRibbonGroupAddIns})
        Me.xRibbonControl.TabIndex = 8
        Me.xRibbonControl.Text = "RibbonControl1"
        'xRibbonSystemPanel
        Me.xRibbonSystemPanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xRibbonSystemPanel.Controls.Add(Me.xRibbonSystem3)
        Me.xRibbonSystemPanel.Controls.Add(Me.RibbonBar2)
        Me.xRibbonSystemPanel.Controls.Add(Me.RibbonBar1)
        Me.xRibbonSystemPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xRibbonSystemPanel.Location = New System.Drawing.Point(0, 33)
        Me.xRibbonSystemPanel.Name = "xRibbonSystemPanel"
        Me.xRibbonSystemPanel.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.xRibbonSystemPanel.Size = New System.Drawing.Size(2371, 58)
        Me.xRibbonSystemPanel.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonSystemPanel.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonSystemPanel.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonSystemPanel.TabIndex = 101
        'xRibbonSystem3
        Me.xRibbonSystem3.AutoOverflowEnabled = True
        Me.xRibbonSystem3.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonSystem3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonSystem3.ContainerControlProcessDialogKey = True
        Me.xRibbonSystem3.Dock = System.Windows.Forms.DockStyle.Left
        Me.xRibbonSystem3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnu2Car, Me.MenuItemTrain, Me.mnu2Ship})
        Me.xRibbonSystem3.Location = New System.Drawing.Point(537, 0)
        Me.xRibbonSystem3.Name = "xRibbonSystem3"
        Me.xRibbonSystem3.Size = New System.Drawing.Size(300, 55)
        Me.xRibbonSystem3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xRibbonSystem3.TabIndex = 103
        Me.xRibbonSystem3.Text = "RibbonBar3"
        Me.xRibbonSystem3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonSystem3.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonSystem3.TitleVisible = False
        'mnu2Car
        Me.mnu2Car.Enabled = False
        Me.mnu2Car.Image = Global.DalnoLix.Main.My.Resources.Resources.rCar_24
        Me.mnu2Car.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.mnu2Car.Name = "mnu2Car"
        Me.mnu2Car.SubItemsExpandWidth = 14
        Me.mnu2Car.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61649)
        Me.mnu2Car.SymbolSize = 20.0!
        Me.mnu2Car.Tag = "DalnoLix.Main.Config.Car"
        Me.mnu2Car.Text = "汽车配置"
        Me.mnu2Car.Visible = False
        'MenuItemTrain
        Me.MenuItemTrain.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.MenuItemTrain.Enabled = False
        Me.MenuItemTrain.Image = Global.DalnoLix.Main.My.Resources.Resources.rTrain_24
        Me.MenuItemTrain.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.MenuItemTrain.Name = "MenuItemTrain"
        Me.MenuItemTrain.SubItemsExpandWidth = 14
        Me.MenuItemTrain.SymbolSize = 20.0!
        Me.MenuItemTrain.Tag = "DalnoLix.Main.Config.Train"
        Me.MenuItemTrain.Text = "火车配置"
        Me.MenuItemTrain.Visible = False
        'mnu2Ship
        Me.mnu2Ship.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnu2Ship.Enabled = False
        Me.mnu2Ship.Image = Global.DalnoLix.Main.My.Resources.Resources.rShip_24
        Me.mnu2Ship.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.mnu2Ship.Name = "mnu2Ship"
        Me.mnu2Ship.SubItemsExpandWidth = 14
        Me.mnu2Ship.SymbolSize = 20.0!
        Me.mnu2Ship.Tag = "DalnoLix.Main.Config.Ship"
        Me.mnu2Ship.Text = "船配置"
        Me.mnu2Ship.Visible = False
        'RibbonBar2
        Me.RibbonBar2.AutoOverflowEnabled = True
        Me.RibbonBar2.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar2.ContainerControlProcessDialogKey = True
        Me.RibbonBar2.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnu2Provider, Me.mnu2Client})
        Me.RibbonBar2.Location = New System.Drawing.Point(407, 0)
        Me.RibbonBar2.Name = "RibbonBar2"
        Me.RibbonBar2.Size = New System.Drawing.Size(130, 55)
        Me.RibbonBar2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.RibbonBar2.TabIndex = 102
        Me.RibbonBar2.Text = "RibbonBar2"
        Me.RibbonBar2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar2.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar2.TitleVisible = False
        'mnu2Provider
        Me.mnu2Provider.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnu2Provider.Enabled = False
        Me.mnu2Provider.Image = Global.DalnoLix.Main.My.Resources.Resources.rOwner_24
        Me.mnu2Provider.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.mnu2Provider.Name = "mnu2Provider"
        Me.mnu2Provider.SubItemsExpandWidth = 14
        Me.mnu2Provider.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61447)
        Me.mnu2Provider.SymbolSize = 20.0!
        Me.mnu2Provider.Tag = "DalnoLix.Main.Config.shipper"
        Me.mnu2Provider.Text = "货主配置"
        'mnu2Client
        Me.mnu2Client.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnu2Client.Enabled = False
        Me.mnu2Client.Image = Global.DalnoLix.Main.My.Resources.Resources.rCustomer_24
        Me.mnu2Client.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.mnu2Client.Name = "mnu2Client"
        Me.mnu2Client.SubItemsExpandWidth = 14
        Me.mnu2Client.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61447)
        Me.mnu2Client.SymbolSize = 20.0!
        Me.mnu2Client.Tag = "DalnoLix.Main.Config.Customer"
        Me.mnu2Client.Text = "客户配置"
        Me.mnu2Client.Visible = False
        'RibbonBar1
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuSystemMyOption, Me.mnu2Dept, Me.mnu2Operator, Me.mnu2GoodsInfo, Me.xMenuTankGroup, Me.mnu2Tank})
        Me.RibbonBar1.Location = New System.Drawing.Point(3, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(404, 55)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.RibbonBar1.TabIndex = 101
        Me.RibbonBar1.Text = "RibbonBar1"
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        'mnuSystemMyOption
        Me.mnuSystemMyOption.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnuSystemMyOption.Enabled = False
        Me.mnuSystemMyOption.Image = Global.DalnoLix.Main.My.Resources.Resources.rSetup_24
        Me.mnuSystemMyOption.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.mnuSystemMyOption.Name = "mnuSystemMyOption"
        Me.mnuSystemMyOption.SubItemsExpandWidth = 14
        Me.mnuSystemMyOption.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61573)
        Me.mnuSystemMyOption.SymbolSize = 20.0!
        Me.mnuSystemMyOption.Tag = "DalnoLix.Main.Config.SystemConfig"
        Me.mnuSystemMyOption.Text = "全局设置"
        'mnu2Dept
        Me.mnu2Dept.BeginGroup = True
        Me.mnu2Dept.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnu2Dept.Command = Me.xCmdDempartment
        Me.mnu2Dept.Enabled = False
        Me.mnu2Dept.Image = Global.DalnoLix.Main.My.Resources.Resources.rDepartment_24
        Me.mnu2Dept.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.mnu2Dept.Name = "mnu2Dept"
        Me.mnu2Dept.SubItemsExpandWidth = 14
        Me.mnu2Dept.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61632)
        Me.mnu2Dept.SymbolSize = 20.0!
        Me.mnu2Dept.Tag = "DalnoLix.Main.Config.UserGroup"
        Me.mnu2Dept.Text = "岗位配置"
        'xCmdDempartment
        Me.xCmdDempartment.Name = "xCmdDempartment"
        Me.xCmdDempartment.Text = "岗位配置"
        Me.xCmdDempartment.Visible = True
        'mnu2Operator
        Me.mnu2Operator.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnu2Operator.Command = Me.xCmdUser
        Me.mnu2Operator.Enabled = False
        Me.mnu2Operator.Image = Global.DalnoLix.Main.My.Resources.Resources.rUser_24
        Me.mnu2Operator.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.mnu2Operator.Name = "mnu2Operator"
        Me.mnu2Operator.SubItemsExpandWidth = 14
        Me.mnu2Operator.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61447)
        Me.mnu2Operator.SymbolSize = 20.0!
        Me.mnu2Operator.Tag = "DalnoLix.Main.Config.Operator"
        Me.mnu2Operator.Text = "操作员配置"
        'xCmdUser
        Me.xCmdUser.Name = "xCmdUser"
        Me.xCmdUser.Text = "操作员配置"
        Me.xCmdUser.Visible = True
        'mnu2GoodsInfo
        Me.mnu2GoodsInfo.BeginGroup = True
        Me.mnu2GoodsInfo.Command = Me.xCmdProduct
        Me.mnu2GoodsInfo.Enabled = False
        Me.mnu2GoodsInfo.Image = Global.DalnoLix.Main.My.Resources.Resources.rProduct_24
        Me.mnu2GoodsInfo.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.mnu2GoodsInfo.Name = "mnu2GoodsInfo"
        Me.mnu2GoodsInfo.SubItemsExpandWidth = 14
        Me.mnu2GoodsInfo.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61507)
        Me.mnu2GoodsInfo.SymbolSize = 20.0!
        Me.mnu2GoodsInfo.Tag = "DalnoLix.Main.Config.ProductManage"
        Me.mnu2GoodsInfo.Text = "品名配置"
        'xMenuTankGroup
        Me.xMenuTankGroup.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xMenuTankGroup.Command = Me.xCmdTankGroup
        Me.xMenuTankGroup.Enabled = False
        Me.xMenuTankGroup.Image = Global.DalnoLix.Main.My.Resources.Resources.rTankGroup_24
        Me.xMenuTankGroup.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xMenuTankGroup.Name = "xMenuTankGroup"
        Me.xMenuTankGroup.SubItemsExpandWidth = 14
        Me.xMenuTankGroup.Tag = "DalnoLix.Main.Config.TankGroupManage"
        Me.xMenuTankGroup.Text = "罐组配置"
        Me.xMenuTankGroup.Visible = False
        'mnu2Tank
        Me.mnu2Tank.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnu2Tank.Command = Me.xCmdTank
        Me.mnu2Tank.Enabled = False
        Me.mnu2Tank.Image = Global.DalnoLix.Main.My.Resources.Resources.rTank_24
        Me.mnu2Tank.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.mnu2Tank.Name = "mnu2Tank"
        Me.mnu2Tank.SubItemsExpandWidth = 14
        Me.mnu2Tank.Tag = "DalnoLix.Main.Config.TanksManage"
        Me.mnu2Tank.Text = "储罐配置"
        Me.mnu2Tank.Visible = False
        'xCmdTank
        Me.xCmdTank.Name = "xCmdTank"
        Me.xCmdTank.Text = "储罐配置"
        Me.xCmdTank.Visible = True
        'RibbonPanel1
        Me.RibbonPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar3)
        Me.RibbonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonPanel1.Name = "RibbonPanel1"
        Me.RibbonPanel1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel1.Size = New System.Drawing.Size(2175, 91)
        Me.RibbonPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel1.TabIndex = 401
        Me.RibbonPanel1.Visible = False
        'RibbonBar3
        Me.RibbonBar3.AutoOverflowEnabled = True
        Me.RibbonBar3.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar3.ContainerControlProcessDialogKey = True
        Me.RibbonBar3.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xQueryMessage})
        Me.RibbonBar3.Location = New System.Drawing.Point(3, 0)
        Me.RibbonBar3.Name = "RibbonBar3"
        Me.RibbonBar3.ResizeOrderIndex = 420
        Me.RibbonBar3.Size = New System.Drawing.Size(89, 88)
        Me.RibbonBar3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.RibbonBar3.TabIndex = 402
        Me.RibbonBar3.Text = "RibbonBar3"
        Me.RibbonBar3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar3.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar3.TitleVisible = False
        'xQueryMessage
        Me.xQueryMessage.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xQueryMessage.Enabled = False
        Me.xQueryMessage.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xQueryMessage.Name = "xQueryMessage"
        Me.xQueryMessage.SubItemsExpandWidth = 14
        Me.xQueryMessage.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61498)
        Me.xQueryMessage.SymbolSize = 20.0!
        Me.xQueryMessage.Tag = "DalnoLix.Common.Report.MessageQuery"
        Me.xQueryMessage.Text = "消息历史查询"
        'xSystem
        Me.xSystem.AutoExpandOnClick = True
        Me.xSystem.CanCustomize = False
        Me.xSystem.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.xSystem.Image = CType(resources.GetObject("xSystem.Image"), System.Drawing.Image)
        Me.xSystem.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.xSystem.ImagePaddingHorizontal = 0
        Me.xSystem.ImagePaddingVertical = 1
        Me.xSystem.Name = "xSystem"
        Me.xSystem.ShowSubItems = False
        Me.xSystem.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1})
        Me.xSystem.Text = "系统(&S)"
        'ItemContainer1
        Me.ItemContainer1.BackgroundStyle.Class = "RibbonFileMenuContainer"
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.CanCustomize = False
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer2, Me.ItemContainer5})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'ItemContainer2
        Me.ItemContainer2.BackgroundStyle.Class = "RibbonFileMenuTwoColumnContainer"
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.ItemSpacing = 0
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer3, Me.GalleryContainer1})
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'ItemContainer3
        Me.ItemContainer3.BackgroundStyle.Class = "RibbonFileMenuColumnOneContainer"
        Me.ItemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer3.MinimumSize = New System.Drawing.Size(120, 0)
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.menuFirst, Me.menuConnectionSetup, Me.menuDBBack, Me.xSysClearHistory, Me.mnu2Log, Me.xToolStripMenuItemReg, Me.mnuLocalHelp, Me.mnu2About})
        Me.ItemContainer3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'menuFirst
        Me.menuFirst.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.menuFirst.Image = Global.DalnoLix.Main.My.Resources.Resources.rInit_24
        Me.menuFirst.Name = "menuFirst"
        Me.menuFirst.SubItemsExpandWidth = 24
        Me.menuFirst.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61573)
        Me.menuFirst.Tag = "DalnoLix.Main.System.InitGuide"
        Me.menuFirst.Text = "系统初始化向导..."
        'menuConnectionSetup
        Me.menuConnectionSetup.BeginGroup = True
        Me.menuConnectionSetup.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.menuConnectionSetup.Image = Global.DalnoLix.Main.My.Resources.Resources.rDatabaseConnection_24
        Me.menuConnectionSetup.Name = "menuConnectionSetup"
        Me.menuConnectionSetup.SubItemsExpandWidth = 24
        Me.menuConnectionSetup.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61660)
        Me.menuConnectionSetup.Tag = "DalnoLix.Main.System.ConnectionConfig"
        Me.menuConnectionSetup.Text = "数据库连接设定..."
        'menuDBBack
        Me.menuDBBack.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.menuDBBack.Image = Global.DalnoLix.Main.My.Resources.Resources.rDatabaseBackup_24
        Me.menuDBBack.Name = "menuDBBack"
        Me.menuDBBack.SubItemsExpandWidth = 24
        Me.menuDBBack.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61637)
        Me.menuDBBack.Tag = "DalnoLix.Main.System.DBBackup"
        Me.menuDBBack.Text = "数据库备份..."
        'xSysClearHistory
        Me.xSysClearHistory.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xSysClearHistory.Image = Global.DalnoLix.Main.My.Resources.Resources.rDatabaseClear_24
        Me.xSysClearHistory.Name = "xSysClearHistory"
        Me.xSysClearHistory.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61460)
        Me.xSysClearHistory.Tag = "DalnoLix.Main.System.ClearHistory"
        Me.xSysClearHistory.Text = "数据库清理..."
        'mnu2Log
        Me.mnu2Log.BeginGroup = True
        Me.mnu2Log.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnu2Log.Image = Global.DalnoLix.Main.My.Resources.Resources.rLog_24
        Me.mnu2Log.Name = "mnu2Log"
        Me.mnu2Log.SubItemsExpandWidth = 24
        Me.mnu2Log.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61462)
        Me.mnu2Log.Tag = "DalnoLix.Main.System.SystemLog"
        Me.mnu2Log.Text = "系统日志..."
        'xToolStripMenuItemReg
        Me.xToolStripMenuItemReg.BeginGroup = True
        Me.xToolStripMenuItemReg.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xToolStripMenuItemReg.Image = Global.DalnoLix.Main.My.Resources.Resources.rRegister_24
        Me.xToolStripMenuItemReg.Name = "xToolStripMenuItemReg"
        Me.xToolStripMenuItemReg.SubItemsExpandWidth = 24
        Me.xToolStripMenuItemReg.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61648)
        Me.xToolStripMenuItemReg.Tag = "DalnoLix.Main.System.Register"
        Me.xToolStripMenuItemReg.Text = "注册..."
        'mnuLocalHelp
        Me.mnuLocalHelp.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnuLocalHelp.Command = Me.xCmdHelp
        Me.mnuLocalHelp.Image = Global.DalnoLix.Main.My.Resources.Resources.rHelp_24
        Me.mnuLocalHelp.Name = "mnuLocalHelp"
        Me.mnuLocalHelp.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61529)
        Me.mnuLocalHelp.Text = "帮助..."
        'xCmdHelp
        Me.xCmdHelp.Name = "xCmdHelp"
        Me.xCmdHelp.Visible = True
        'mnu2About
        Me.mnu2About.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnu2About.Image = Global.DalnoLix.Main.My.Resources.Resources.rAbout_24
        Me.mnu2About.Name = "mnu2About"
        Me.mnu2About.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61530)
        Me.mnu2About.Text = "关于..."
        'GalleryContainer1
        Me.GalleryContainer1.BackgroundStyle.Class = "RibbonFileMenuColumnTwoContainer"
        Me.GalleryContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GalleryContainer1.EnableGalleryPopup = False
        Me.GalleryContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.GalleryContainer1.MinimumSize = New System.Drawing.Size(180, 250)
        Me.GalleryContainer1.MultiLine = False
        Me.GalleryContainer1.Name = "GalleryContainer1"
        Me.GalleryContainer1.PopupUsesStandardScrollbars = False
        Me.GalleryContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.labelItem8, Me.xMenuCommView, Me.xCalcTool})
        Me.GalleryContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'labelItem8
        Me.labelItem8.BackColor = System.Drawing.Color.Gray
        Me.labelItem8.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.labelItem8.BorderType = DevComponents.DotNetBar.eBorderType.DashLine
        Me.labelItem8.CanCustomize = False
        Me.labelItem8.ForeColor = System.Drawing.SystemColors.Control
        Me.labelItem8.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.labelItem8.Name = "labelItem8"
        Me.labelItem8.PaddingBottom = 2
        Me.labelItem8.PaddingTop = 2
        Me.labelItem8.Stretch = True
        Me.labelItem8.Text = "系统工具"
        Me.labelItem8.TextAlignment = System.Drawing.StringAlignment.Center
        'xMenuCommView
        Me.xMenuCommView.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xMenuCommView.Image = Global.DalnoLix.Main.My.Resources.Resources.rMonitor_24
        Me.xMenuCommView.Name = "xMenuCommView"
        Me.xMenuCommView.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61550)
        Me.xMenuCommView.Tag = "DalnoLix.Main.System.Tools.CommView"
        Me.xMenuCommView.Text = "串口监视器"
        'xCalcTool
        Me.xCalcTool.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xCalcTool.Image = Global.DalnoLix.Main.My.Resources.Resources.rCalc_24
        Me.xCalcTool.Name = "xCalcTool"
        Me.xCalcTool.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61449)
        Me.xCalcTool.Tag = "DalnoLix.Main.System.Tools.Calculator"
        Me.xCalcTool.Text = "计算器"
        'ItemContainer5
        Me.ItemContainer5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer5.Name = "ItemContainer5"
        Me.ItemContainer5.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xBtnLogin2, Me.mnu2Exit})
        Me.ItemContainer5.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'xBtnLogin2
        Me.xBtnLogin2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xBtnLogin2.Name = "xBtnLogin2"
        Me.xBtnLogin2.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61572)
        Me.xBtnLogin2.Text = "用户未登录"
        'mnu2Exit
        Me.mnu2Exit.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnu2Exit.Image = Global.DalnoLix.Main.My.Resources.Resources.rClose_32
        Me.mnu2Exit.Name = "mnu2Exit"
        Me.mnu2Exit.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61457)
        Me.mnu2Exit.Tag = "DalnoLix.Main.System.Exit"
        Me.mnu2Exit.Text = "退出系统"
        'xRibbonTabSystemConfig
        Me.xRibbonTabSystemConfig.Checked = True
        Me.xRibbonTabSystemConfig.Group = Me.xRibbonGroupConfig
        Me.xRibbonTabSystemConfig.Name = "xRibbonTabSystemConfig"
        Me.xRibbonTabSystemConfig.Panel = Me.xRibbonSystemPanel
        Me.xRibbonTabSystemConfig.Text = "系统配置"
        'xRibbonGroupConfig
        Me.xRibbonGroupConfig.GroupTitle = "配置"
        Me.xRibbonGroupConfig.Name = "xRibbonGroupConfig"
        Me.xRibbonGroupConfig.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.xRibbonGroupConfig.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.xRibbonGroupConfig.Style.BackColorGradientAngle = 90
        Me.xRibbonGroupConfig.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupConfig.Style.BorderBottomWidth = 1
        Me.xRibbonGroupConfig.Style.BorderColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.xRibbonGroupConfig.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupConfig.Style.BorderLeftWidth = 1
        Me.xRibbonGroupConfig.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupConfig.Style.BorderRightWidth = 1
        Me.xRibbonGroupConfig.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupConfig.Style.BorderTopWidth = 1
        Me.xRibbonGroupConfig.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonGroupConfig.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.xRibbonGroupConfig.Style.TextColor = System.Drawing.Color.White
        Me.xRibbonGroupConfig.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.xRibbonGroupConfig.Style.TextShadowColor = System.Drawing.Color.Black
        Me.xRibbonGroupConfig.Style.TextShadowOffset = New System.Drawing.Point(1, 1)
        'xRibbonTabItemReportAndquery
        Me.xRibbonTabItemReportAndquery.Group = Me.xRibbonGroupQuery
        Me.xRibbonTabItemReportAndquery.Name = "xRibbonTabItemReportAndquery"
        Me.xRibbonTabItemReportAndquery.Panel = Me.RibbonPanel1
        Me.xRibbonTabItemReportAndquery.Text = "报表查询"
        'xRibbonGroupQuery
        Me.xRibbonGroupQuery.GroupTitle = "报表查询"
        Me.xRibbonGroupQuery.Name = "xRibbonGroupQuery"
        Me.xRibbonGroupQuery.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.xRibbonGroupQuery.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.xRibbonGroupQuery.Style.BackColorGradientAngle = 90
        Me.xRibbonGroupQuery.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupQuery.Style.BorderBottomWidth = 1
        Me.xRibbonGroupQuery.Style.BorderColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.xRibbonGroupQuery.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupQuery.Style.BorderLeftWidth = 1
        Me.xRibbonGroupQuery.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupQuery.Style.BorderRightWidth = 1
        Me.xRibbonGroupQuery.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupQuery.Style.BorderTopWidth = 1
        Me.xRibbonGroupQuery.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonGroupQuery.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.xRibbonGroupQuery.Style.TextColor = System.Drawing.Color.White
        Me.xRibbonGroupQuery.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.xRibbonGroupQuery.Style.TextShadowColor = System.Drawing.Color.Black
        Me.xRibbonGroupQuery.Style.TextShadowOffset = New System.Drawing.Point(1, 1)
        'xLabCaption
        Me.xLabCaption.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLabCaption.ForeColor = System.Drawing.Color.Silver
        Me.xLabCaption.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Center
        Me.xLabCaption.Name = "xLabCaption"
        Me.xLabCaption.Text = "Enits MAX III"
        'xBtnLogin
        Me.xBtnLogin.BeginGroup = True
        Me.xBtnLogin.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xBtnLogin.Image = Global.DalnoLix.Main.My.Resources.Resources.rUser_Logout_24
        Me.xBtnLogin.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Center
        Me.xBtnLogin.Name = "xBtnLogin"
        Me.xBtnLogin.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(2)
        Me.xBtnLogin.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuFileModifyPassword, Me.xWorkShift})
        Me.xBtnLogin.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61572)
        Me.xBtnLogin.Text = "未登录(&L)"
        'mnuFileModifyPassword
        Me.mnuFileModifyPassword.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnuFileModifyPassword.Command = Me.xCmdModifyPassword
        Me.mnuFileModifyPassword.Image = Global.DalnoLix.Main.My.Resources.Resources.rPassword_24
        Me.mnuFileModifyPassword.Name = "mnuFileModifyPassword"
        Me.mnuFileModifyPassword.PopupType = DevComponents.DotNetBar.ePopupType.ToolBar
        Me.mnuFileModifyPassword.Tag = "DalnoLix.Main.System.ModifyPassword"
        Me.mnuFileModifyPassword.Text = "修改密码(&P)"
        'xCmdModifyPassword
        Me.xCmdModifyPassword.Name = "xCmdModifyPassword"
        Me.xCmdModifyPassword.Visible = True
        'xWorkShift
        Me.xWorkShift.Image = Global.DalnoLix.Main.My.Resources.Resources.rOwner_24
        Me.xWorkShift.Name = "xWorkShift"
        Me.xWorkShift.Tag = "DalnoLix.Main.System.WorkShift"
        Me.xWorkShift.Text = "交接班"
        'xSwitchCaption
        Me.xSwitchCaption.ButtonHeight = 24
        Me.xSwitchCaption.ButtonWidth = 60
        Me.xSwitchCaption.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Center
        Me.xSwitchCaption.Name = "xSwitchCaption"
        Me.xSwitchCaption.OffText = "关闭"
        Me.xSwitchCaption.OnText = "开启"
        Me.xSwitchCaption.SwitchWidth = 15
        Me.xSwitchCaption.Text = "用户抬头"
        Me.xSwitchCaption.Value = True
        Me.xSwitchCaption.Visible = False
        'ButtonItem2
        Me.ButtonItem2.Command = Me.xCmdHelp
        Me.ButtonItem2.Image = Global.DalnoLix.Main.My.Resources.Resources.rHelp_24
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.Symbol = "" & Global.Microsoft.VisualBasic.ChrW(61529)
        Me.ButtonItem2.Text = "ButtonItem2"
        'xShowNowTime
        Me.xShowNowTime.BeginGroup = True
        Me.xShowNowTime.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xShowNowTime.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.xShowNowTime.Image = Global.DalnoLix.Main.My.Resources.Resources.rTime_16
        Me.xShowNowTime.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.xShowNowTime.Name = "xShowNowTime"
        Me.xShowNowTime.Text = "2013年09月26日 12:09:20"
        'xRibbonGroupView
        Me.xRibbonGroupView.GroupTitle = "视图"
        Me.xRibbonGroupView.Name = "xRibbonGroupView"
        Me.xRibbonGroupView.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.xRibbonGroupView.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.xRibbonGroupView.Style.BackColorGradientAngle = 90
        Me.xRibbonGroupView.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupView.Style.BorderBottomWidth = 1
        Me.xRibbonGroupView.Style.BorderColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.xRibbonGroupView.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupView.Style.BorderLeftWidth = 1
        Me.xRibbonGroupView.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupView.Style.BorderRightWidth = 1
        Me.xRibbonGroupView.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupView.Style.BorderTopWidth = 1
        Me.xRibbonGroupView.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonGroupView.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.xRibbonGroupView.Style.TextColor = System.Drawing.Color.White
        Me.xRibbonGroupView.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.xRibbonGroupView.Style.TextShadowColor = System.Drawing.Color.Black
        Me.xRibbonGroupView.Style.TextShadowOffset = New System.Drawing.Point(1, 1)
        'xRibbonGroupAccess
        Me.xRibbonGroupAccess.GroupTitle = "操作"
        Me.xRibbonGroupAccess.Name = "xRibbonGroupAccess"
        Me.xRibbonGroupAccess.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.xRibbonGroupAccess.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.xRibbonGroupAccess.Style.BackColorGradientAngle = 90
        Me.xRibbonGroupAccess.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupAccess.Style.BorderBottomWidth = 1
        Me.xRibbonGroupAccess.Style.BorderColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.xRibbonGroupAccess.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupAccess.Style.BorderLeftWidth = 1
        Me.xRibbonGroupAccess.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupAccess.Style.BorderRightWidth = 1
        Me.xRibbonGroupAccess.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupAccess.Style.BorderTopWidth = 1
        Me.xRibbonGroupAccess.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonGroupAccess.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.xRibbonGroupAccess.Style.TextColor = System.Drawing.Color.White
        Me.xRibbonGroupAccess.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.xRibbonGroupAccess.Style.TextShadowColor = System.Drawing.Color.Black
        Me.xRibbonGroupAccess.Style.TextShadowOffset = New System.Drawing.Point(1, 1)
        'xRibbonGroupExport
        Me.xRibbonGroupExport.GroupTitle = "罐监控输出"
        Me.xRibbonGroupExport.Name = "xRibbonGroupExport"
        Me.xRibbonGroupExport.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.xRibbonGroupExport.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.xRibbonGroupExport.Style.BackColorGradientAngle = 90
        Me.xRibbonGroupExport.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupExport.Style.BorderBottomWidth = 1
        Me.xRibbonGroupExport.Style.BorderColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.xRibbonGroupExport.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupExport.Style.BorderLeftWidth = 1
        Me.xRibbonGroupExport.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupExport.Style.BorderRightWidth = 1
        Me.xRibbonGroupExport.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupExport.Style.BorderTopWidth = 1
        Me.xRibbonGroupExport.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonGroupExport.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.xRibbonGroupExport.Style.TextColor = System.Drawing.Color.White
        Me.xRibbonGroupExport.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.xRibbonGroupExport.Style.TextShadowColor = System.Drawing.Color.Black
        Me.xRibbonGroupExport.Style.TextShadowOffset = New System.Drawing.Point(1, 1)
        'xRibbonGroupAddIns
        Me.xRibbonGroupAddIns.GroupTitle = "罐监控插件"
        Me.xRibbonGroupAddIns.Name = "xRibbonGroupAddIns"
        Me.xRibbonGroupAddIns.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.xRibbonGroupAddIns.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.xRibbonGroupAddIns.Style.BackColorGradientAngle = 90
        Me.xRibbonGroupAddIns.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupAddIns.Style.BorderBottomWidth = 1
        Me.xRibbonGroupAddIns.Style.BorderColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.xRibbonGroupAddIns.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupAddIns.Style.BorderLeftWidth = 1
        Me.xRibbonGroupAddIns.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupAddIns.Style.BorderRightWidth = 1
        Me.xRibbonGroupAddIns.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.xRibbonGroupAddIns.Style.BorderTopWidth = 1
        Me.xRibbonGroupAddIns.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonGroupAddIns.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.xRibbonGroupAddIns.Style.TextColor = System.Drawing.Color.White
        Me.xRibbonGroupAddIns.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.xRibbonGroupAddIns.Style.TextShadowColor = System.Drawing.Color.Black
        Me.xRibbonGroupAddIns.Style.TextShadowOffset = New System.Drawing.Point(1, 1)
        'ItemContainer4
        Me.ItemContainer4.BackgroundStyle.Class = "RibbonFileMenuBottomContainer"
        Me.ItemContainer4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer4.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Right
        Me.ItemContainer4.Name = "ItemContainer4"
        Me.ItemContainer4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem12, Me.ButtonItem13})
        Me.ItemContainer4.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'ButtonItem12
        Me.ButtonItem12.Name = "ButtonItem12"
        'ButtonItem13
        Me.ButtonItem13.Name = "ButtonItem13"
        'xStyleManager
        Me.xStyleManager.ManagerColorTint = System.Drawing.Color.Gray
        Me.xStyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Metro
        Me.xStyleManager.MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(System.Drawing.Color.Gainsboro, System.Drawing.Color.DimGray)
        'xRibbonBarCaption
        Me.xRibbonBarCaption.AutoOverflowEnabled = True
        Me.xRibbonBarCaption.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarCaption.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarCaption.ContainerControlProcessDialogKey = True
        Me.xRibbonBarCaption.Controls.Add(Me.xUserCaption)
        Me.xRibbonBarCaption.Dock = System.Windows.Forms.DockStyle.Top
        Me.xRibbonBarCaption.Location = New System.Drawing.Point(0, 94)
        Me.xRibbonBarCaption.Name = "xRibbonBarCaption"
        Me.xRibbonBarCaption.Size = New System.Drawing.Size(2371, 22)
        Me.xRibbonBarCaption.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xRibbonBarCaption.TabIndex = 9
        Me.xRibbonBarCaption.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarCaption.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarCaption.TitleVisible = False
        Me.xRibbonBarCaption.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle
        'xUserCaption
        Me.xUserCaption.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.xUserCaption.BackgroundStyle.BackColor2 = System.Drawing.Color.Silver
        Me.xUserCaption.BackgroundStyle.BackColorGradientType = DevComponents.DotNetBar.eGradientType.Radial
        Me.xUserCaption.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xUserCaption.BackgroundStyle.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xUserCaption.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.xUserCaption.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        Me.xUserCaption.BackgroundStyle.TextShadowColor = System.Drawing.Color.Gray
        Me.xUserCaption.BackgroundStyle.TextShadowOffset = New System.Drawing.Point(10, 10)
        Me.xUserCaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xUserCaption.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xUserCaption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.xUserCaption.Location = New System.Drawing.Point(0, 0)
        Me.xUserCaption.Name = "xUserCaption"
        Me.xUserCaption.Size = New System.Drawing.Size(2371, 22)
        Me.xUserCaption.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xUserCaption.TabIndex = 0
        Me.xUserCaption.Text = "User Name"
        Me.xUserCaption.TextAlignment = System.Drawing.StringAlignment.Center
        Me.xUserCaption.Visible = False
        'TabItem1
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "TabItem1"
        'PanelDockContainer1
        Me.PanelDockContainer1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.PanelDockContainer1.Location = New System.Drawing.Point(3, 23)
        Me.PanelDockContainer1.Name = "PanelDockContainer1"
        Me.PanelDockContainer1.Size = New System.Drawing.Size(843, 69)
        Me.PanelDockContainer1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelDockContainer1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelDockContainer1.Style.GradientAngle = 90
        Me.PanelDockContainer1.TabIndex = 0
        'DockContainerItem1
        Me.DockContainerItem1.Control = Me.PanelDockContainer1
        Me.DockContainerItem1.Name = "DockContainerItem1"
        Me.DockContainerItem1.Text = "DockContainerItem1"
        'xBarManager
        Me.xBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.F1)
        Me.xBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlC)
        Me.xBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlA)
        Me.xBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlV)
        Me.xBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlX)
        Me.xBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlZ)
        Me.xBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlY)
        Me.xBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Del)
        Me.xBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Ins)
        Me.xBarManager.BottomDockSite = Me.xDockSiteBottom
        Me.xBarManager.ColorScheme.BarCaptionBackground = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.xBarManager.ColorScheme.BarCaptionBackground2 = System.Drawing.Color.Empty
        Me.xBarManager.EnableFullSizeDock = False
        Me.xBarManager.LeftDockSite = Me.xDockSiteLeft
        Me.xBarManager.ParentForm = Me
        Me.xBarManager.RightDockSite = Me.DockSite2
        Me.xBarManager.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xBarManager.ToolbarBottomDockSite = Me.DockSite8
        Me.xBarManager.ToolbarLeftDockSite = Me.DockSite5
        Me.xBarManager.ToolbarRightDockSite = Me.DockSite6
        Me.xBarManager.ToolbarTopDockSite = Me.DockSite7
        Me.xBarManager.TopDockSite = Me.DockSite3
        'xDockSiteBottom
        Me.xDockSiteBottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.xDockSiteBottom.Controls.Add(Me.xDockBarBottom)
        Me.xDockSiteBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.xDockSiteBottom.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer(New DevComponents.DotNetBar.DocumentBaseContainer() {New DevComponents.DotNetBar.DocumentBarContainer(Me.xDockBarBottom, 2371, 175)}, DevComponents.DotNetBar.eOrientation.Vertical)
        Me.xDockSiteBottom.Location = New System.Drawing.Point(0, 772)
        Me.xDockSiteBottom.Name = "xDockSiteBottom"
        Me.xDockSiteBottom.Size = New System.Drawing.Size(2371, 178)
        Me.xDockSiteBottom.TabIndex = 40
        Me.xDockSiteBottom.TabStop = False
        'xDockBarBottom
        Me.xDockBarBottom.AccessibleDescription = "DotNetBar Bar (xDockBarBottom)"
        Me.xDockBarBottom.AccessibleName = "DotNetBar Bar"
        Me.xDockBarBottom.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.xDockBarBottom.AutoSyncBarCaption = True
        Me.xDockBarBottom.CloseSingleTab = True
        Me.xDockBarBottom.ColorScheme.BarCaptionBackground = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.xDockBarBottom.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xDockBarBottom.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.Caption
        Me.xDockBarBottom.LayoutType = DevComponents.DotNetBar.eLayoutType.DockContainer
        Me.xDockBarBottom.Location = New System.Drawing.Point(0, 3)
        Me.xDockBarBottom.Name = "xDockBarBottom"
        Me.xDockBarBottom.Size = New System.Drawing.Size(2371, 175)
        Me.xDockBarBottom.Stretch = True
        Me.xDockBarBottom.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xDockBarBottom.TabIndex = 2
        Me.xDockBarBottom.TabStop = False
        'xDockSiteLeft
        Me.xDockSiteLeft.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.xDockSiteLeft.Controls.Add(Me.xDockBarLeft)
        Me.xDockSiteLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.xDockSiteLeft.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer(New DevComponents.DotNetBar.DocumentBaseContainer() {New DevComponents.DotNetBar.DocumentBarContainer(Me.xDockBarLeft, 364, 656)}, DevComponents.DotNetBar.eOrientation.Horizontal)
        Me.xDockSiteLeft.Location = New System.Drawing.Point(0, 116)
        Me.xDockSiteLeft.Name = "xDockSiteLeft"
        Me.xDockSiteLeft.Size = New System.Drawing.Size(367, 656)
        Me.xDockSiteLeft.TabIndex = 37
        Me.xDockSiteLeft.TabStop = False
        'xDockBarLeft
        Me.xDockBarLeft.AccessibleDescription = "DotNetBar Bar (xDockBarLeft)"
        Me.xDockBarLeft.AccessibleName = "DotNetBar Bar"
        Me.xDockBarLeft.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.xDockBarLeft.AutoSyncBarCaption = True
        Me.xDockBarLeft.CloseSingleTab = True
        Me.xDockBarLeft.Controls.Add(Me.xMessage)
        Me.xDockBarLeft.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xDockBarLeft.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.Caption
        Me.xDockBarLeft.LayoutType = DevComponents.DotNetBar.eLayoutType.DockContainer
        Me.xDockBarLeft.Location = New System.Drawing.Point(0, 0)
        Me.xDockBarLeft.Name = "xDockBarLeft"
        Me.xDockBarLeft.Size = New System.Drawing.Size(364, 656)
        Me.xDockBarLeft.Stretch = True
        Me.xDockBarLeft.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xDockBarLeft.TabIndex = 0
        Me.xDockBarLeft.TabStop = False
        'xMessage
        Me.xMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xMessage.Location = New System.Drawing.Point(0, 0)
        Me.xMessage.mHalt = False
        Me.xMessage.mLoaded = False
        Me.xMessage.Name = "xMessage"
        Me.xMessage.Size = New System.Drawing.Size(364, 656)
        Me.xMessage.TabIndex = 0
        Me.xMessage.Tag = "消息"
        'DockSite2
        Me.DockSite2.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite2.Dock = System.Windows.Forms.DockStyle.Right
        Me.DockSite2.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.DockSite2.Location = New System.Drawing.Point(2371, 116)
        Me.DockSite2.Name = "DockSite2"
        Me.DockSite2.Size = New System.Drawing.Size(0, 656)
        Me.DockSite2.TabIndex = 38
        Me.DockSite2.TabStop = False
        'DockSite8
        Me.DockSite8.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DockSite8.Location = New System.Drawing.Point(0, 950)
        Me.DockSite8.Name = "DockSite8"
        Me.DockSite8.Size = New System.Drawing.Size(2371, 0)
        Me.DockSite8.TabIndex = 44
        Me.DockSite8.TabStop = False
        'DockSite5
        Me.DockSite5.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite5.Dock = System.Windows.Forms.DockStyle.Left
        Me.DockSite5.Location = New System.Drawing.Point(0, 0)
        Me.DockSite5.Name = "DockSite5"
        Me.DockSite5.Size = New System.Drawing.Size(0, 950)
        Me.DockSite5.TabIndex = 41
        Me.DockSite5.TabStop = False
        'DockSite6
        Me.DockSite6.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite6.Dock = System.Windows.Forms.DockStyle.Right
        Me.DockSite6.Location = New System.Drawing.Point(2371, 0)
        Me.DockSite6.Name = "DockSite6"
        Me.DockSite6.Size = New System.Drawing.Size(0, 950)
        Me.DockSite6.TabIndex = 42
        Me.DockSite6.TabStop = False
        'DockSite7
        Me.DockSite7.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite7.Dock = System.Windows.Forms.DockStyle.Top
        Me.DockSite7.Location = New System.Drawing.Point(0, 0)
        Me.DockSite7.Name = "DockSite7"
        Me.DockSite7.Size = New System.Drawing.Size(2371, 0)
        Me.DockSite7.TabIndex = 43
        Me.DockSite7.TabStop = False
        'DockSite3
        Me.DockSite3.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite3.Dock = System.Windows.Forms.DockStyle.Top
        Me.DockSite3.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.DockSite3.Location = New System.Drawing.Point(0, 0)
        Me.DockSite3.Name = "DockSite3"
        Me.DockSite3.Size = New System.Drawing.Size(2371, 0)
        Me.DockSite3.TabIndex = 39
        Me.DockSite3.TabStop = False
        'DockContainerItem3
        Me.DockContainerItem3.Name = "DockContainerItem3"
        Me.DockContainerItem3.Text = "DockContainerItem3"
        'DockContainerItem5
        Me.DockContainerItem5.Name = "DockContainerItem5"
        Me.DockContainerItem5.Text = "DockContainerItem5"
        'DockContainerItem4
        Me.DockContainerItem4.Name = "DockContainerItem4"
        Me.DockContainerItem4.Text = "DockContainerItem4"
        'DockContainerItem2
        Me.DockContainerItem2.Name = "DockContainerItem2"
        Me.DockContainerItem2.Text = "DockContainerItem2"
        'xBarStatus
        Me.xBarStatus.AntiAlias = True
        Me.xBarStatus.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.xBarStatus.Controls.Add(Me.xCommPanel)
        Me.xBarStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.xBarStatus.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.xBarStatus.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xLabelSystem, Me.labValid, Me.xHelp, Me.ControlContainerItem1})
        Me.xBarStatus.Location = New System.Drawing.Point(0, 950)
        Me.xBarStatus.Name = "xBarStatus"
        Me.xBarStatus.Size = New System.Drawing.Size(2371, 35)
        Me.xBarStatus.Stretch = True
        Me.xBarStatus.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xBarStatus.TabIndex = 45
        Me.xBarStatus.TabStop = False
        Me.xBarStatus.Text = "Bar2"
        'xCommPanel
        Me.xCommPanel.BackColor = System.Drawing.Color.Transparent
        Me.xCommPanel.BackgroundStyle.Class = "MonthCalendarAdv"
        Me.xCommPanel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.xCommPanel.ContainerControlProcessDialogKey = True
        Me.xCommPanel.Location = New System.Drawing.Point(2259, 4)
        Me.xCommPanel.Name = "xCommPanel"
        Me.xCommPanel.ResizeItemsToFit = False
        Me.xCommPanel.Size = New System.Drawing.Size(53, 29)
        Me.xCommPanel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.xCommPanel.TabIndex = 54
        Me.xCommPanel.Text = "ItemPanel1"
        'xLabelSystem
        Me.xLabelSystem.Name = "xLabelSystem"
        Me.xLabelSystem.Text = "就绪"
        Me.xLabelSystem.Width = 400
        'labValid
        Me.labValid.BeginGroup = True
        Me.labValid.ForeColor = System.Drawing.Color.White
        Me.labValid.Name = "labValid"
        Me.labValid.Text = "试用版"
        Me.labValid.Width = 100
        'xHelp
        Me.xHelp.BeginGroup = True
        Me.xHelp.Name = "xHelp"
        Me.xHelp.Stretch = True
        'ControlContainerItem1
        Me.ControlContainerItem1.AllowItemResize = True
        Me.ControlContainerItem1.Control = Me.xCommPanel
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        'xCmdConfigEnd
        Me.xCmdConfigEnd.Name = "xCmdConfigEnd"
        'MenuStrip1
        Me.MenuStrip1.Location = New System.Drawing.Point(293, 116)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1780, 24)
        Me.MenuStrip1.TabIndex = 48
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        'TabStrip1
        Me.TabStrip1.AutoSelectAttachedControl = True
        Me.TabStrip1.CanReorderTabs = True
        Me.TabStrip1.CloseButtonOnTabsVisible = True
        Me.TabStrip1.CloseButtonVisible = True
        Me.TabStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabStrip1.ForeColor = System.Drawing.Color.Black
        Me.TabStrip1.Location = New System.Drawing.Point(367, 116)
        Me.TabStrip1.MdiAutoHide = False
        Me.TabStrip1.MdiForm = Me
        Me.TabStrip1.MdiTabbedDocuments = True
        Me.TabStrip1.Name = "TabStrip1"
        Me.TabStrip1.SelectedTab = Me.TabItem2
        Me.TabStrip1.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TabStrip1.ShowMdiChildIcon = False
        Me.TabStrip1.Size = New System.Drawing.Size(2004, 23)
        Me.TabStrip1.Style = DevComponents.DotNetBar.eTabStripStyle.Metro
        Me.TabStrip1.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Bottom
        Me.TabStrip1.TabDragCursor = System.Windows.Forms.Cursors.SizeAll
        Me.TabStrip1.TabIndex = 52
        Me.TabStrip1.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.ScrollNoButtons
        Me.TabStrip1.Tabs.Add(Me.TabItem2)
        Me.TabStrip1.Text = "TabStrip1"
        'TabItem2
        Me.TabItem2.Name = "TabItem2"
        Me.TabItem2.Text = "TabItem2"
        'xTimerShowTime
        Me.xTimerShowTime.Enabled = True
        Me.xTimerShowTime.Interval = 1000
        Me.xTimerShowTime.Tag = "为了显示当前时间"
        'DockContainerItem6
        Me.DockContainerItem6.Name = "DockContainerItem6"
        Me.DockContainerItem6.Text = "DockContainerItem6"
        'xTimerCheckComm
        Me.xTimerCheckComm.Interval = 60000
        'xCmdTankGroup
        Me.xCmdTankGroup.Name = "xCmdTankGroup"
        Me.xCmdTankGroup.Text = "罐组配置"
        Me.xCmdTankGroup.Visible = True
        'xCmdProduct
        Me.xCmdProduct.Name = "xCmdProduct"
        Me.xCmdProduct.Text = "品名配置"
        Me.xCmdProduct.Visible = True
        'FMMain
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(2371, 985)
        Me.Controls.Add(Me.TabStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.DockSite2)
        Me.Controls.Add(Me.xDockSiteLeft)
        Me.Controls.Add(Me.xRibbonBarCaption)
        Me.Controls.Add(Me.xRibbonControl)
        Me.Controls.Add(Me.DockSite3)
        Me.Controls.Add(Me.xDockSiteBottom)
        Me.Controls.Add(Me.DockSite5)
        Me.Controls.Add(Me.DockSite6)
        Me.Controls.Add(Me.DockSite7)
        Me.Controls.Add(Me.DockSite8)
        Me.Controls.Add(Me.xBarStatus)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMMain"
        Me.Text = "Enits MAX III"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.xRibbonControl.ResumeLayout(False)
        Me.xRibbonControl.PerformLayout()
        Me.xRibbonSystemPanel.ResumeLayout(False)
        Me.RibbonPanel1.ResumeLayout(False)
        Me.xRibbonBarCaption.ResumeLayout(False)
        Me.xDockSiteBottom.ResumeLayout(False)
        CType(Me.xDockBarBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xDockSiteLeft.ResumeLayout(False)
        CType(Me.xDockBarLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xDockBarLeft.ResumeLayout(False)
        CType(Me.xBarStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xBarStatus.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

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
        Me.mnu2Operator = New DevComponents.DotNetBar.ButtonItem()
        Me.mnu2GoodsInfo = New DevComponents.DotNetBar.ButtonItem()
        Me.xMenuTankGroup = New DevComponents.DotNetBar.ButtonItem()
        Me.mnu2Tank = New DevComponents.DotNetBar.ButtonItem()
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
        Me.labValid = New DevComponents.DotNetBar.LabelItem()
        Me.xHelp = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.TabStrip1 = New DevComponents.DotNetBar.TabStrip()
        Me.TabItem2 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.xTimerShowTime = New System.Windows.Forms.Timer(Me.components)
        Me.DockContainerItem6 = New DevComponents.DotNetBar.DockContainerItem()
        Me.xTimerCheckComm = New System.Windows.Forms.Timer(Me.components)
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
        '
        'xRibbonControl
        '
        Me.xRibbonControl.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xRibbonControl.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonControl.CanCustomize = False
        Me.xRibbonControl.Controls.Add(Me.xRibbonSystemPanel)
        Me.xRibbonControl.Controls.Add(Me.RibbonPanel1)
        resources.ApplyResources(Me.xRibbonControl, "xRibbonControl")
        Me.xRibbonControl.ForeColor = System.Drawing.Color.Black
        Me.xRibbonControl.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xSystem, Me.xRibbonTabSystemConfig, Me.xRibbonTabItemReportAndquery, Me.xLabCaption, Me.xBtnLogin, Me.xSwitchCaption, Me.ButtonItem2, Me.xShowNowTime})
        Me.xRibbonControl.KeyTipsFont = New System.Drawing.Font("Tahoma", 7.0!)
        Me.xRibbonControl.MdiSystemItemVisible = False
        Me.xRibbonControl.Name = "xRibbonControl"
        Me.xRibbonControl.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.xRibbonControl.SystemText.MaximizeRibbonText = resources.GetString("xRibbonControl.SystemText.MaximizeRibbonText")
        Me.xRibbonControl.SystemText.MinimizeRibbonText = resources.GetString("xRibbonControl.SystemText.MinimizeRibbonText")
        Me.xRibbonControl.SystemText.QatAddItemText = resources.GetString("xRibbonControl.SystemText.QatAddItemText")
        Me.xRibbonControl.SystemText.QatCustomizeMenuLabel = resources.GetString("xRibbonControl.SystemText.QatCustomizeMenuLabel")
        Me.xRibbonControl.SystemText.QatCustomizeText = resources.GetString("xRibbonControl.SystemText.QatCustomizeText")
        Me.xRibbonControl.SystemText.QatDialogAddButton = resources.GetString("xRibbonControl.SystemText.QatDialogAddButton")
        Me.xRibbonControl.SystemText.QatDialogCancelButton = resources.GetString("xRibbonControl.SystemText.QatDialogCancelButton")
        Me.xRibbonControl.SystemText.QatDialogCaption = resources.GetString("xRibbonControl.SystemText.QatDialogCaption")
        Me.xRibbonControl.SystemText.QatDialogCategoriesLabel = resources.GetString("xRibbonControl.SystemText.QatDialogCategoriesLabel")
        Me.xRibbonControl.SystemText.QatDialogOkButton = resources.GetString("xRibbonControl.SystemText.QatDialogOkButton")
        Me.xRibbonControl.SystemText.QatDialogPlacementCheckbox = resources.GetString("xRibbonControl.SystemText.QatDialogPlacementCheckbox")
        Me.xRibbonControl.SystemText.QatDialogRemoveButton = resources.GetString("xRibbonControl.SystemText.QatDialogRemoveButton")
        Me.xRibbonControl.SystemText.QatPlaceAboveRibbonText = resources.GetString("xRibbonControl.SystemText.QatPlaceAboveRibbonText")
        Me.xRibbonControl.SystemText.QatPlaceBelowRibbonText = resources.GetString("xRibbonControl.SystemText.QatPlaceBelowRibbonText")
        Me.xRibbonControl.SystemText.QatRemoveItemText = resources.GetString("xRibbonControl.SystemText.QatRemoveItemText")
        Me.xRibbonControl.TabGroupHeight = 14
        Me.xRibbonControl.TabGroups.AddRange(New DevComponents.DotNetBar.RibbonTabItemGroup() {Me.xRibbonGroupConfig, Me.xRibbonGroupView, Me.xRibbonGroupAccess, Me.xRibbonGroupQuery, Me.xRibbonGroupExport, Me.xRibbonGroupAddIns})
        '
        'xRibbonSystemPanel
        '
        resources.ApplyResources(Me.xRibbonSystemPanel, "xRibbonSystemPanel")
        Me.xRibbonSystemPanel.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.xRibbonSystemPanel.Controls.Add(Me.xRibbonSystem3)
        Me.xRibbonSystemPanel.Controls.Add(Me.RibbonBar2)
        Me.xRibbonSystemPanel.Controls.Add(Me.RibbonBar1)
        Me.xRibbonSystemPanel.Name = "xRibbonSystemPanel"
        Me.xRibbonSystemPanel.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonSystemPanel.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonSystemPanel.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xRibbonSystem3
        '
        Me.xRibbonSystem3.AutoOverflowEnabled = True
        Me.xRibbonSystem3.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonSystem3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonSystem3.ContainerControlProcessDialogKey = True
        resources.ApplyResources(Me.xRibbonSystem3, "xRibbonSystem3")
        Me.xRibbonSystem3.DragDropSupport = True
        Me.xRibbonSystem3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnu2Car, Me.MenuItemTrain, Me.mnu2Ship})
        Me.xRibbonSystem3.Name = "xRibbonSystem3"
        Me.xRibbonSystem3.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.xRibbonSystem3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonSystem3.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonSystem3.TitleVisible = False
        '
        'mnu2Car
        '
        Me.mnu2Car.Enabled = False
        Me.mnu2Car.Image = My.Resources.Resources.rCar_24
        Me.mnu2Car.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.mnu2Car.Name = "mnu2Car"
        Me.mnu2Car.SubItemsExpandWidth = 14
        Me.mnu2Car.Symbol = ChrW(&HF0D1)
        Me.mnu2Car.SymbolSize = 20.0!
        resources.ApplyResources(Me.mnu2Car, "mnu2Car")
        Me.mnu2Car.Visible = False
        '
        'MenuItemTrain
        '
        Me.MenuItemTrain.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.MenuItemTrain.Enabled = False
        Me.MenuItemTrain.Image = My.Resources.Resources.rTrain_24
        Me.MenuItemTrain.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.MenuItemTrain.Name = "MenuItemTrain"
        Me.MenuItemTrain.SubItemsExpandWidth = 14
        Me.MenuItemTrain.Symbol = "58675"
        Me.MenuItemTrain.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.MenuItemTrain.SymbolSize = 20.0!
        resources.ApplyResources(Me.MenuItemTrain, "MenuItemTrain")
        Me.MenuItemTrain.Visible = False
        '
        'mnu2Ship
        '
        Me.mnu2Ship.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnu2Ship.Enabled = False
        Me.mnu2Ship.Image = My.Resources.Resources.rShip_24
        Me.mnu2Ship.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.mnu2Ship.Name = "mnu2Ship"
        Me.mnu2Ship.SubItemsExpandWidth = 14
        Me.mnu2Ship.Symbol = "58674"
        Me.mnu2Ship.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.mnu2Ship.SymbolSize = 20.0!
        resources.ApplyResources(Me.mnu2Ship, "mnu2Ship")
        Me.mnu2Ship.Visible = False
        '
        'RibbonBar2
        '
        Me.RibbonBar2.AutoOverflowEnabled = True
        Me.RibbonBar2.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar2.ContainerControlProcessDialogKey = True
        resources.ApplyResources(Me.RibbonBar2, "RibbonBar2")
        Me.RibbonBar2.DragDropSupport = True
        Me.RibbonBar2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnu2Provider, Me.mnu2Client})
        Me.RibbonBar2.Name = "RibbonBar2"
        Me.RibbonBar2.ResizeOrderIndex = 2
        Me.RibbonBar2.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.RibbonBar2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar2.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar2.TitleVisible = False
        '
        'mnu2Provider
        '
        Me.mnu2Provider.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnu2Provider.Enabled = False
        Me.mnu2Provider.Image = My.Resources.Resources.rOwner_24
        Me.mnu2Provider.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.mnu2Provider.Name = "mnu2Provider"
        Me.mnu2Provider.SubItemsExpandWidth = 14
        Me.mnu2Provider.Symbol = ChrW(&HF007)
        Me.mnu2Provider.SymbolSize = 20.0!
        resources.ApplyResources(Me.mnu2Provider, "mnu2Provider")
        '
        'mnu2Client
        '
        Me.mnu2Client.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnu2Client.Enabled = False
        Me.mnu2Client.Image = My.Resources.Resources.rCustomer_24
        Me.mnu2Client.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.mnu2Client.Name = "mnu2Client"
        Me.mnu2Client.SubItemsExpandWidth = 14
        Me.mnu2Client.Symbol = ChrW(&HF007)
        Me.mnu2Client.SymbolSize = 20.0!
        resources.ApplyResources(Me.mnu2Client, "mnu2Client")
        Me.mnu2Client.Visible = False
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        resources.ApplyResources(Me.RibbonBar1, "RibbonBar1")
        Me.RibbonBar1.DragDropSupport = True
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuSystemMyOption, Me.mnu2Dept, Me.mnu2Operator, Me.mnu2GoodsInfo, Me.xMenuTankGroup, Me.mnu2Tank})
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleVisible = False
        '
        'mnuSystemMyOption
        '
        Me.mnuSystemMyOption.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnuSystemMyOption.Enabled = False
        Me.mnuSystemMyOption.Image = My.Resources.Resources.rSetup_24
        Me.mnuSystemMyOption.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.mnuSystemMyOption.Name = "mnuSystemMyOption"
        Me.mnuSystemMyOption.SubItemsExpandWidth = 14
        Me.mnuSystemMyOption.Symbol = ChrW(&HF085)
        Me.mnuSystemMyOption.SymbolSize = 20.0!
        resources.ApplyResources(Me.mnuSystemMyOption, "mnuSystemMyOption")
        '
        'mnu2Dept
        '
        Me.mnu2Dept.BeginGroup = True
        Me.mnu2Dept.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnu2Dept.Enabled = False
        Me.mnu2Dept.Image = My.Resources.Resources.rDepartment_24
        Me.mnu2Dept.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.mnu2Dept.Name = "mnu2Dept"
        Me.mnu2Dept.SubItemsExpandWidth = 14
        Me.mnu2Dept.Symbol = "57407"
        Me.mnu2Dept.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.mnu2Dept.SymbolSize = 20.0!
        resources.ApplyResources(Me.mnu2Dept, "mnu2Dept")
        '
        'mnu2Operator
        '
        Me.mnu2Operator.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnu2Operator.Enabled = False
        Me.mnu2Operator.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.mnu2Operator.Name = "mnu2Operator"
        Me.mnu2Operator.SubItemsExpandWidth = 14
        Me.mnu2Operator.Symbol = "58714"
        Me.mnu2Operator.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.mnu2Operator.SymbolSize = 20.0!
        resources.ApplyResources(Me.mnu2Operator, "mnu2Operator")
        '
        'mnu2GoodsInfo
        '
        Me.mnu2GoodsInfo.BeginGroup = True
        Me.mnu2GoodsInfo.Enabled = False
        Me.mnu2GoodsInfo.Image = My.Resources.Resources.rProduct_24
        Me.mnu2GoodsInfo.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.mnu2GoodsInfo.Name = "mnu2GoodsInfo"
        Me.mnu2GoodsInfo.SubItemsExpandWidth = 14
        Me.mnu2GoodsInfo.Symbol = "58692"
        Me.mnu2GoodsInfo.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.mnu2GoodsInfo.SymbolSize = 20.0!
        resources.ApplyResources(Me.mnu2GoodsInfo, "mnu2GoodsInfo")
        '
        'xMenuTankGroup
        '
        Me.xMenuTankGroup.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xMenuTankGroup.Enabled = False
        Me.xMenuTankGroup.Image = My.Resources.Resources.rTankGroup_24
        Me.xMenuTankGroup.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xMenuTankGroup.Name = "xMenuTankGroup"
        Me.xMenuTankGroup.SubItemsExpandWidth = 14
        Me.xMenuTankGroup.Symbol = ChrW(&HF0E8)
        Me.xMenuTankGroup.SymbolSize = 20.0!
        resources.ApplyResources(Me.xMenuTankGroup, "xMenuTankGroup")
        '
        'mnu2Tank
        '
        Me.mnu2Tank.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnu2Tank.Enabled = False
        Me.mnu2Tank.Image = My.Resources.Resources.rTank_24
        Me.mnu2Tank.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.mnu2Tank.Name = "mnu2Tank"
        Me.mnu2Tank.SubItemsExpandWidth = 14
        Me.mnu2Tank.Symbol = "58380"
        Me.mnu2Tank.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.mnu2Tank.SymbolSize = 20.0!
        resources.ApplyResources(Me.mnu2Tank, "mnu2Tank")
        '
        'RibbonPanel1
        '
        resources.ApplyResources(Me.RibbonPanel1, "RibbonPanel1")
        Me.RibbonPanel1.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar3)
        Me.RibbonPanel1.Name = "RibbonPanel1"
        Me.RibbonPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'RibbonBar3
        '
        Me.RibbonBar3.AutoOverflowEnabled = True
        Me.RibbonBar3.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar3.ContainerControlProcessDialogKey = True
        resources.ApplyResources(Me.RibbonBar3, "RibbonBar3")
        Me.RibbonBar3.DragDropSupport = True
        Me.RibbonBar3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xQueryMessage})
        Me.RibbonBar3.Name = "RibbonBar3"
        Me.RibbonBar3.ResizeOrderIndex = 420
        Me.RibbonBar3.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.RibbonBar3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar3.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar3.TitleVisible = False
        '
        'xQueryMessage
        '
        Me.xQueryMessage.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xQueryMessage.Enabled = False
        Me.xQueryMessage.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.xQueryMessage.Name = "xQueryMessage"
        Me.xQueryMessage.SubItemsExpandWidth = 14
        Me.xQueryMessage.Symbol = ChrW(&HF03A)
        Me.xQueryMessage.SymbolSize = 20.0!
        resources.ApplyResources(Me.xQueryMessage, "xQueryMessage")
        '
        'xSystem
        '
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
        resources.ApplyResources(Me.xSystem, "xSystem")
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.Class = "RibbonFileMenuContainer"
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.CanCustomize = False
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer2, Me.ItemContainer5})
        Me.ItemContainer1.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BackgroundStyle.Class = "RibbonFileMenuTwoColumnContainer"
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.ItemSpacing = 0
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer3, Me.GalleryContainer1})
        Me.ItemContainer2.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ItemContainer3
        '
        Me.ItemContainer3.BackgroundStyle.Class = "RibbonFileMenuColumnOneContainer"
        Me.ItemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer3.MinimumSize = New System.Drawing.Size(120, 0)
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.menuFirst, Me.menuConnectionSetup, Me.menuDBBack, Me.xSysClearHistory, Me.mnu2Log, Me.xToolStripMenuItemReg, Me.mnuLocalHelp, Me.mnu2About})
        Me.ItemContainer3.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'menuFirst
        '
        Me.menuFirst.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.menuFirst.Name = "menuFirst"
        Me.menuFirst.SubItemsExpandWidth = 24
        Me.menuFirst.Symbol = "59515"
        Me.menuFirst.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        resources.ApplyResources(Me.menuFirst, "menuFirst")
        '
        'menuConnectionSetup
        '
        Me.menuConnectionSetup.BeginGroup = True
        Me.menuConnectionSetup.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.menuConnectionSetup.Image = My.Resources.Resources.rDatabaseConnection_24
        Me.menuConnectionSetup.Name = "menuConnectionSetup"
        Me.menuConnectionSetup.SubItemsExpandWidth = 24
        Me.menuConnectionSetup.Symbol = "57687"
        Me.menuConnectionSetup.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        resources.ApplyResources(Me.menuConnectionSetup, "menuConnectionSetup")
        '
        'menuDBBack
        '
        Me.menuDBBack.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.menuDBBack.Image = My.Resources.Resources.rDatabaseBackup_24
        Me.menuDBBack.Name = "menuDBBack"
        Me.menuDBBack.SubItemsExpandWidth = 24
        Me.menuDBBack.Symbol = ChrW(&HF0C5)
        resources.ApplyResources(Me.menuDBBack, "menuDBBack")
        '
        'xSysClearHistory
        '
        Me.xSysClearHistory.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xSysClearHistory.Image = My.Resources.Resources.rDatabaseClear_24
        Me.xSysClearHistory.Name = "xSysClearHistory"
        Me.xSysClearHistory.Symbol = ChrW(&HF014)
        resources.ApplyResources(Me.xSysClearHistory, "xSysClearHistory")
        '
        'mnu2Log
        '
        Me.mnu2Log.BeginGroup = True
        Me.mnu2Log.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnu2Log.Image = My.Resources.Resources.rLog_24
        Me.mnu2Log.Name = "mnu2Log"
        Me.mnu2Log.SubItemsExpandWidth = 24
        Me.mnu2Log.Symbol = ChrW(&HF044)
        resources.ApplyResources(Me.mnu2Log, "mnu2Log")
        '
        'xToolStripMenuItemReg
        '
        Me.xToolStripMenuItemReg.BeginGroup = True
        Me.xToolStripMenuItemReg.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xToolStripMenuItemReg.Image = My.Resources.Resources.rRegister_24
        Me.xToolStripMenuItemReg.Name = "xToolStripMenuItemReg"
        Me.xToolStripMenuItemReg.SubItemsExpandWidth = 24
        Me.xToolStripMenuItemReg.Symbol = "59533"
        Me.xToolStripMenuItemReg.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        resources.ApplyResources(Me.xToolStripMenuItemReg, "xToolStripMenuItemReg")
        '
        'mnuLocalHelp
        '
        Me.mnuLocalHelp.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnuLocalHelp.Command = Me.xCmdHelp
        Me.mnuLocalHelp.Image = My.Resources.Resources.rHelp_24
        Me.mnuLocalHelp.Name = "mnuLocalHelp"
        Me.mnuLocalHelp.Symbol = ChrW(&HF059)
        resources.ApplyResources(Me.mnuLocalHelp, "mnuLocalHelp")
        '
        'xCmdHelp
        '
        Me.xCmdHelp.Name = "xCmdHelp"
        Me.xCmdHelp.Visible = True
        '
        'mnu2About
        '
        Me.mnu2About.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnu2About.Image = My.Resources.Resources.rAbout_24
        Me.mnu2About.Name = "mnu2About"
        Me.mnu2About.Symbol = ChrW(&HF05A)
        resources.ApplyResources(Me.mnu2About, "mnu2About")
        '
        'GalleryContainer1
        '
        Me.GalleryContainer1.BackgroundStyle.Class = "RibbonFileMenuColumnTwoContainer"
        Me.GalleryContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GalleryContainer1.DefaultSize = New System.Drawing.Size(180, 58)
        Me.GalleryContainer1.EnableGalleryPopup = False
        Me.GalleryContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.GalleryContainer1.MinimumSize = New System.Drawing.Size(200, 250)
        Me.GalleryContainer1.MultiLine = False
        Me.GalleryContainer1.Name = "GalleryContainer1"
        Me.GalleryContainer1.PopupUsesStandardScrollbars = False
        Me.GalleryContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.labelItem8, Me.xMenuCommView, Me.xCalcTool})
        Me.GalleryContainer1.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GalleryContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'labelItem8
        '
        Me.labelItem8.BackColor = System.Drawing.Color.Gray
        Me.labelItem8.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.labelItem8.BorderType = DevComponents.DotNetBar.eBorderType.Etched
        Me.labelItem8.CanCustomize = False
        Me.labelItem8.ForeColor = System.Drawing.SystemColors.Control
        Me.labelItem8.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.labelItem8.Name = "labelItem8"
        Me.labelItem8.PaddingBottom = 2
        Me.labelItem8.PaddingTop = 2
        Me.labelItem8.Stretch = True
        resources.ApplyResources(Me.labelItem8, "labelItem8")
        Me.labelItem8.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'xMenuCommView
        '
        Me.xMenuCommView.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xMenuCommView.Image = My.Resources.Resources.rMonitor_24
        Me.xMenuCommView.Name = "xMenuCommView"
        Me.xMenuCommView.Symbol = "59584"
        Me.xMenuCommView.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        resources.ApplyResources(Me.xMenuCommView, "xMenuCommView")
        '
        'xCalcTool
        '
        Me.xCalcTool.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xCalcTool.Image = My.Resources.Resources.rCalc_24
        Me.xCalcTool.Name = "xCalcTool"
        Me.xCalcTool.Symbol = ChrW(&HF1EC)
        resources.ApplyResources(Me.xCalcTool, "xCalcTool")
        '
        'ItemContainer5
        '
        Me.ItemContainer5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer5.Name = "ItemContainer5"
        Me.ItemContainer5.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.xBtnLogin2, Me.mnu2Exit})
        Me.ItemContainer5.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer5.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'xBtnLogin2
        '
        Me.xBtnLogin2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xBtnLogin2.Name = "xBtnLogin2"
        Me.xBtnLogin2.Symbol = "57562"
        Me.xBtnLogin2.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        resources.ApplyResources(Me.xBtnLogin2, "xBtnLogin2")
        '
        'mnu2Exit
        '
        Me.mnu2Exit.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnu2Exit.Image = My.Resources.Resources.rClose_32
        Me.mnu2Exit.Name = "mnu2Exit"
        Me.mnu2Exit.Symbol = ChrW(&HF011)
        resources.ApplyResources(Me.mnu2Exit, "mnu2Exit")
        '
        'xRibbonTabSystemConfig
        '
        Me.xRibbonTabSystemConfig.Checked = True
        Me.xRibbonTabSystemConfig.Group = Me.xRibbonGroupConfig
        Me.xRibbonTabSystemConfig.Name = "xRibbonTabSystemConfig"
        Me.xRibbonTabSystemConfig.Panel = Me.xRibbonSystemPanel
        resources.ApplyResources(Me.xRibbonTabSystemConfig, "xRibbonTabSystemConfig")
        '
        'xRibbonGroupConfig
        '
        resources.ApplyResources(Me.xRibbonGroupConfig, "xRibbonGroupConfig")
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
        '
        'xRibbonTabItemReportAndquery
        '
        Me.xRibbonTabItemReportAndquery.Group = Me.xRibbonGroupQuery
        Me.xRibbonTabItemReportAndquery.Name = "xRibbonTabItemReportAndquery"
        Me.xRibbonTabItemReportAndquery.Panel = Me.RibbonPanel1
        resources.ApplyResources(Me.xRibbonTabItemReportAndquery, "xRibbonTabItemReportAndquery")
        '
        'xRibbonGroupQuery
        '
        resources.ApplyResources(Me.xRibbonGroupQuery, "xRibbonGroupQuery")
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
        '
        'xLabCaption
        '
        Me.xLabCaption.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xLabCaption.ForeColor = System.Drawing.Color.Silver
        Me.xLabCaption.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Center
        Me.xLabCaption.Name = "xLabCaption"
        resources.ApplyResources(Me.xLabCaption, "xLabCaption")
        '
        'xBtnLogin
        '
        Me.xBtnLogin.BeginGroup = True
        Me.xBtnLogin.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xBtnLogin.Image = My.Resources.Resources.rUser_Logout_24
        Me.xBtnLogin.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Center
        Me.xBtnLogin.Name = "xBtnLogin"
        Me.xBtnLogin.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(2)
        Me.xBtnLogin.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuFileModifyPassword, Me.xWorkShift})
        Me.xBtnLogin.Symbol = "57562"
        Me.xBtnLogin.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        resources.ApplyResources(Me.xBtnLogin, "xBtnLogin")
        '
        'mnuFileModifyPassword
        '
        Me.mnuFileModifyPassword.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.mnuFileModifyPassword.Command = Me.xCmdModifyPassword
        Me.mnuFileModifyPassword.Image = My.Resources.Resources.rPassword_24
        Me.mnuFileModifyPassword.Name = "mnuFileModifyPassword"
        Me.mnuFileModifyPassword.PopupType = DevComponents.DotNetBar.ePopupType.ToolBar
        resources.ApplyResources(Me.mnuFileModifyPassword, "mnuFileModifyPassword")
        '
        'xCmdModifyPassword
        '
        Me.xCmdModifyPassword.Name = "xCmdModifyPassword"
        Me.xCmdModifyPassword.Visible = True
        '
        'xWorkShift
        '
        Me.xWorkShift.Image = My.Resources.Resources.rOwner_24
        Me.xWorkShift.Name = "xWorkShift"
        resources.ApplyResources(Me.xWorkShift, "xWorkShift")
        '
        'xSwitchCaption
        '
        Me.xSwitchCaption.ButtonHeight = 24
        Me.xSwitchCaption.ButtonWidth = 60
        Me.xSwitchCaption.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Center
        Me.xSwitchCaption.Name = "xSwitchCaption"
        resources.ApplyResources(Me.xSwitchCaption, "xSwitchCaption")
        Me.xSwitchCaption.SwitchWidth = 15
        Me.xSwitchCaption.Value = True
        Me.xSwitchCaption.Visible = False
        '
        'ButtonItem2
        '
        Me.ButtonItem2.Command = Me.xCmdHelp
        Me.ButtonItem2.Image = My.Resources.Resources.rHelp_24
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.Symbol = ChrW(&HF059)
        resources.ApplyResources(Me.ButtonItem2, "ButtonItem2")
        '
        'xShowNowTime
        '
        Me.xShowNowTime.BeginGroup = True
        Me.xShowNowTime.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.xShowNowTime.HotTrackingStyle = CType(2, DevComponents.DotNetBar.eHotTrackingStyle)
        Me.xShowNowTime.Image = My.Resources.Resources.rTime_16
        Me.xShowNowTime.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.xShowNowTime.Name = "xShowNowTime"
        resources.ApplyResources(Me.xShowNowTime, "xShowNowTime")
        '
        'xRibbonGroupView
        '
        resources.ApplyResources(Me.xRibbonGroupView, "xRibbonGroupView")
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
        '
        'xRibbonGroupAccess
        '
        resources.ApplyResources(Me.xRibbonGroupAccess, "xRibbonGroupAccess")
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
        '
        'xRibbonGroupExport
        '
        resources.ApplyResources(Me.xRibbonGroupExport, "xRibbonGroupExport")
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
        '
        'xRibbonGroupAddIns
        '
        resources.ApplyResources(Me.xRibbonGroupAddIns, "xRibbonGroupAddIns")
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
        '
        'ItemContainer4
        '
        Me.ItemContainer4.BackgroundStyle.Class = "RibbonFileMenuBottomContainer"
        Me.ItemContainer4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer4.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Right
        Me.ItemContainer4.Name = "ItemContainer4"
        Me.ItemContainer4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem12, Me.ButtonItem13})
        Me.ItemContainer4.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer4.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ButtonItem12
        '
        Me.ButtonItem12.Name = "ButtonItem12"
        '
        'ButtonItem13
        '
        Me.ButtonItem13.Name = "ButtonItem13"
        '
        'xStyleManager
        '
        Me.xStyleManager.ManagerColorTint = System.Drawing.Color.Gray
        Me.xStyleManager.ManagerStyle = CType(9, DevComponents.DotNetBar.eStyle)
        Me.xStyleManager.MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(System.Drawing.Color.Gainsboro, System.Drawing.Color.DimGray)
        '
        'xRibbonBarCaption
        '
        Me.xRibbonBarCaption.AutoOverflowEnabled = True
        Me.xRibbonBarCaption.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarCaption.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarCaption.ContainerControlProcessDialogKey = True
        Me.xRibbonBarCaption.Controls.Add(Me.xUserCaption)
        resources.ApplyResources(Me.xRibbonBarCaption, "xRibbonBarCaption")
        Me.xRibbonBarCaption.DragDropSupport = True
        Me.xRibbonBarCaption.Name = "xRibbonBarCaption"
        Me.xRibbonBarCaption.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.xRibbonBarCaption.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarCaption.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xRibbonBarCaption.TitleVisible = False
        Me.xRibbonBarCaption.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle
        '
        'xUserCaption
        '
        Me.xUserCaption.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.xUserCaption.BackgroundStyle.BackColor2 = System.Drawing.Color.Silver
        Me.xUserCaption.BackgroundStyle.BackColorGradientType = DevComponents.DotNetBar.eGradientType.Radial
        Me.xUserCaption.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xUserCaption.BackgroundStyle.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xUserCaption.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.xUserCaption.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        Me.xUserCaption.BackgroundStyle.TextShadowColor = System.Drawing.Color.Gray
        Me.xUserCaption.BackgroundStyle.TextShadowOffset = New System.Drawing.Point(10, 10)
        resources.ApplyResources(Me.xUserCaption, "xUserCaption")
        Me.xUserCaption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.xUserCaption.Name = "xUserCaption"
        Me.xUserCaption.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.xUserCaption.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'TabItem1
        '
        Me.TabItem1.Name = "TabItem1"
        resources.ApplyResources(Me.TabItem1, "TabItem1")
        '
        'PanelDockContainer1
        '
        Me.PanelDockContainer1.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.PanelDockContainer1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.PanelDockContainer1, "PanelDockContainer1")
        Me.PanelDockContainer1.Name = "PanelDockContainer1"
        Me.PanelDockContainer1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer1.Style.BackColor1.ColorSchemePart = CType(0, DevComponents.DotNetBar.eColorSchemePart)
        Me.PanelDockContainer1.Style.ForeColor.ColorSchemePart = CType(40, DevComponents.DotNetBar.eColorSchemePart)
        Me.PanelDockContainer1.Style.GradientAngle = 90
        '
        'DockContainerItem1
        '
        Me.DockContainerItem1.Control = Me.PanelDockContainer1
        Me.DockContainerItem1.Name = "DockContainerItem1"
        resources.ApplyResources(Me.DockContainerItem1, "DockContainerItem1")
        '
        'xBarManager
        '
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
        Me.xBarManager.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.xBarManager.ToolbarBottomDockSite = Me.DockSite8
        Me.xBarManager.ToolbarLeftDockSite = Me.DockSite5
        Me.xBarManager.ToolbarRightDockSite = Me.DockSite6
        Me.xBarManager.ToolbarTopDockSite = Me.DockSite7
        Me.xBarManager.TopDockSite = Me.DockSite3
        Me.xBarManager.UseGlobalColorScheme = True
        '
        'xDockSiteBottom
        '
        Me.xDockSiteBottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.xDockSiteBottom.BackColor = System.Drawing.Color.DarkGray
        Me.xDockSiteBottom.BackColor2 = System.Drawing.Color.DimGray
        Me.xDockSiteBottom.BackColorGradientAngle = 0
        Me.xDockSiteBottom.Controls.Add(Me.xDockBarBottom)
        resources.ApplyResources(Me.xDockSiteBottom, "xDockSiteBottom")
        Me.xDockSiteBottom.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer(New DevComponents.DotNetBar.DocumentBaseContainer() {New DevComponents.DotNetBar.DocumentBarContainer(Me.xDockBarBottom, 1492, 125)}, DevComponents.DotNetBar.eOrientation.Vertical)
        Me.xDockSiteBottom.Name = "xDockSiteBottom"
        Me.xDockSiteBottom.TabStop = False
        '
        'xDockBarBottom
        '
        resources.ApplyResources(Me.xDockBarBottom, "xDockBarBottom")
        Me.xDockBarBottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.xDockBarBottom.AutoSyncBarCaption = True
        Me.xDockBarBottom.BackColor = System.Drawing.SystemColors.Control
        Me.xDockBarBottom.CloseSingleTab = True
        Me.xDockBarBottom.ColorScheme.BarCaptionBackground = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.xDockBarBottom.DockedBorderStyle = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.xDockBarBottom.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.ResizeHandle
        Me.xDockBarBottom.IsMaximized = False
        Me.xDockBarBottom.LayoutType = DevComponents.DotNetBar.eLayoutType.DockContainer
        Me.xDockBarBottom.Name = "xDockBarBottom"
        Me.xDockBarBottom.SingleLineColor = System.Drawing.SystemColors.ControlText
        Me.xDockBarBottom.Stretch = True
        Me.xDockBarBottom.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.xDockBarBottom.TabStop = False
        '
        'xDockSiteLeft
        '
        Me.xDockSiteLeft.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.xDockSiteLeft.Controls.Add(Me.xDockBarLeft)
        resources.ApplyResources(Me.xDockSiteLeft, "xDockSiteLeft")
        Me.xDockSiteLeft.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer(New DevComponents.DotNetBar.DocumentBaseContainer() {New DevComponents.DotNetBar.DocumentBarContainer(Me.xDockBarLeft, 425, 416)}, DevComponents.DotNetBar.eOrientation.Horizontal)
        Me.xDockSiteLeft.Name = "xDockSiteLeft"
        Me.xDockSiteLeft.TabStop = False
        '
        'xDockBarLeft
        '
        resources.ApplyResources(Me.xDockBarLeft, "xDockBarLeft")
        Me.xDockBarLeft.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.xDockBarLeft.AutoSyncBarCaption = True
        Me.xDockBarLeft.CloseSingleTab = True
        Me.xDockBarLeft.Controls.Add(Me.xMessage)
        Me.xDockBarLeft.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.ResizeHandle
        Me.xDockBarLeft.IsMaximized = False
        Me.xDockBarLeft.LayoutType = DevComponents.DotNetBar.eLayoutType.DockContainer
        Me.xDockBarLeft.Name = "xDockBarLeft"
        Me.xDockBarLeft.Stretch = True
        Me.xDockBarLeft.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.xDockBarLeft.TabStop = False
        '
        'xMessage
        '
        resources.ApplyResources(Me.xMessage, "xMessage")
        Me.xMessage.mHalt = False
        Me.xMessage.mLoaded = False
        Me.xMessage.Name = "xMessage"
        Me.xMessage.Tag = "Message"
        '
        'DockSite2
        '
        Me.DockSite2.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        resources.ApplyResources(Me.DockSite2, "DockSite2")
        Me.DockSite2.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.DockSite2.Name = "DockSite2"
        Me.DockSite2.TabStop = False
        '
        'DockSite8
        '
        Me.DockSite8.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        resources.ApplyResources(Me.DockSite8, "DockSite8")
        Me.DockSite8.Name = "DockSite8"
        Me.DockSite8.TabStop = False
        '
        'DockSite5
        '
        Me.DockSite5.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        resources.ApplyResources(Me.DockSite5, "DockSite5")
        Me.DockSite5.Name = "DockSite5"
        Me.DockSite5.TabStop = False
        '
        'DockSite6
        '
        Me.DockSite6.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        resources.ApplyResources(Me.DockSite6, "DockSite6")
        Me.DockSite6.Name = "DockSite6"
        Me.DockSite6.TabStop = False
        '
        'DockSite7
        '
        Me.DockSite7.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        resources.ApplyResources(Me.DockSite7, "DockSite7")
        Me.DockSite7.Name = "DockSite7"
        Me.DockSite7.TabStop = False
        '
        'DockSite3
        '
        Me.DockSite3.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        resources.ApplyResources(Me.DockSite3, "DockSite3")
        Me.DockSite3.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.DockSite3.Name = "DockSite3"
        Me.DockSite3.TabStop = False
        '
        'DockContainerItem3
        '
        Me.DockContainerItem3.Name = "DockContainerItem3"
        resources.ApplyResources(Me.DockContainerItem3, "DockContainerItem3")
        '
        'DockContainerItem5
        '
        Me.DockContainerItem5.Name = "DockContainerItem5"
        resources.ApplyResources(Me.DockContainerItem5, "DockContainerItem5")
        '
        'DockContainerItem4
        '
        Me.DockContainerItem4.Name = "DockContainerItem4"
        resources.ApplyResources(Me.DockContainerItem4, "DockContainerItem4")
        '
        'DockContainerItem2
        '
        Me.DockContainerItem2.Name = "DockContainerItem2"
        resources.ApplyResources(Me.DockContainerItem2, "DockContainerItem2")
        '
        'xBarStatus
        '
        Me.xBarStatus.AntiAlias = True
        Me.xBarStatus.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.xBarStatus.Controls.Add(Me.xCommPanel)
        resources.ApplyResources(Me.xBarStatus, "xBarStatus")
        Me.xBarStatus.IsMaximized = False
        Me.xBarStatus.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.labValid, Me.xHelp, Me.ControlContainerItem1})
        Me.xBarStatus.ItemSpacing = 3
        Me.xBarStatus.Name = "xBarStatus"
        Me.xBarStatus.Stretch = True
        Me.xBarStatus.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.xBarStatus.TabStop = False
        '
        'xCommPanel
        '
        Me.xCommPanel.BackColor = System.Drawing.Color.Transparent
        Me.xCommPanel.BackgroundStyle.Class = "MonthCalendarAdv"
        Me.xCommPanel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.xCommPanel.ContainerControlProcessDialogKey = True
        Me.xCommPanel.DragDropSupport = True
        resources.ApplyResources(Me.xCommPanel, "xCommPanel")
        Me.xCommPanel.Name = "xCommPanel"
        Me.xCommPanel.ReserveLeftSpace = False
        Me.xCommPanel.ResizeItemsToFit = False
        Me.xCommPanel.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'labValid
        '
        Me.labValid.BeginGroup = True
        Me.labValid.ForeColor = System.Drawing.Color.White
        Me.labValid.Name = "labValid"
        resources.ApplyResources(Me.labValid, "labValid")
        Me.labValid.Width = 100
        '
        'xHelp
        '
        Me.xHelp.BeginGroup = True
        Me.xHelp.Name = "xHelp"
        Me.xHelp.Stretch = True
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = True
        Me.ControlContainerItem1.Control = Me.xCommPanel
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'MenuStrip1
        '
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'TabStrip1
        '
        Me.TabStrip1.AutoSelectAttachedControl = True
        Me.TabStrip1.CanReorderTabs = True
        Me.TabStrip1.CloseButtonOnTabsVisible = True
        Me.TabStrip1.CloseButtonVisible = True
        resources.ApplyResources(Me.TabStrip1, "TabStrip1")
        Me.TabStrip1.ForeColor = System.Drawing.Color.Black
        Me.TabStrip1.MdiAutoHide = False
        Me.TabStrip1.MdiForm = Me
        Me.TabStrip1.MdiTabbedDocuments = True
        Me.TabStrip1.Name = "TabStrip1"
        Me.TabStrip1.SelectedTab = Me.TabItem2
        Me.TabStrip1.SelectedTabFont = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TabStrip1.ShowMdiChildIcon = False
        Me.TabStrip1.Style = CType(9, DevComponents.DotNetBar.eTabStripStyle)
        Me.TabStrip1.TabAlignment = CType(2, DevComponents.DotNetBar.eTabStripAlignment)
        Me.TabStrip1.TabDragCursor = System.Windows.Forms.Cursors.SizeAll
        Me.TabStrip1.TabLayoutType = CType(1, DevComponents.DotNetBar.eTabLayoutType)
        Me.TabStrip1.Tabs.Add(Me.TabItem2)
        '
        'TabItem2
        '
        Me.TabItem2.Name = "TabItem2"
        resources.ApplyResources(Me.TabItem2, "TabItem2")
        '
        'xTimerShowTime
        '
        Me.xTimerShowTime.Enabled = True
        Me.xTimerShowTime.Interval = 1000
        Me.xTimerShowTime.Tag = "为了显示当前时间"
        '
        'DockContainerItem6
        '
        Me.DockContainerItem6.Name = "DockContainerItem6"
        resources.ApplyResources(Me.DockContainerItem6, "DockContainerItem6")
        '
        'xTimerCheckComm
        '
        Me.xTimerCheckComm.Interval = 60000
        '
        'FMMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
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
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMMain"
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

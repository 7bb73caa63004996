Imports DevComponents.DotNetBar


Partial Class FMMain
    Inherits DevComponents.DotNetBar.OfficeForm


    Friend WithEvents xRibbonControl As DevComponents.DotNetBar.RibbonControl
    Friend WithEvents xRibbonSystemPanel As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xSystem As DevComponents.DotNetBar.ApplicationButton
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents menuFirst As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents menuConnectionSetup As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents menuDBBack As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu2Log As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xToolStripMenuItemReg As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GalleryContainer1 As DevComponents.DotNetBar.GalleryContainer
    Friend WithEvents labelItem8 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xMenuCommView As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer4 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonItem12 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem13 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xRibbonTabSystemConfig As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents xStyleManager As DevComponents.DotNetBar.StyleManager
    Friend WithEvents xRibbonBarCaption As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents mnuSystemMyOption As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu2Dept As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xBtnLogin As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuFileModifyPassword As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xSysClearHistory As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuLocalHelp As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu2Exit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu2About As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu2Operator As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu2GoodsInfo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xMenuTankGroup As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu2Tank As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar2 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents mnu2Provider As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu2Client As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xRibbonSystem3 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents mnu2Car As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItemTrain As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu2Ship As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xCmdHelp As DevComponents.DotNetBar.Command
    Friend WithEvents xCmdModifyPassword As DevComponents.DotNetBar.Command
    Friend WithEvents TabItem1 As DevComponents.DotNetBar.TabItem
    Friend WithEvents PanelDockContainer1 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockContainerItem1 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents DockSite2 As DevComponents.DotNetBar.DockSite
    Friend WithEvents xDockSiteLeft As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite3 As DevComponents.DotNetBar.DockSite
    Friend WithEvents xDockSiteBottom As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockContainerItem2 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents DockSite5 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite6 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite7 As DevComponents.DotNetBar.DockSite
End Class

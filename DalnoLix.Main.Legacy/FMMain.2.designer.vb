Partial Class FMMain
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements DalnoLix.ShareModuleV104.IMDIForm

    Friend WithEvents xRibbonControl As DevComponents.DotNetBar.RibbonControl
    Friend WithEvents xRibbonSystemPanel As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xSystem As DevComponents.DotNetBar.ApplicationButton
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents menuFirst As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GalleryContainer1 As DevComponents.DotNetBar.GalleryContainer
    Friend WithEvents labelItem8 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xMenuCommView As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer4 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonItem12 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem13 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuSystemMyOption As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xBtnLogin As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu2About As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar2 As DevComponents.DotNetBar.RibbonBar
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
    Friend WithEvents DockSite8 As DevComponents.DotNetBar.DockSite
    Friend WithEvents xBarManager As DevComponents.DotNetBar.DotNetBarManager
    Friend WithEvents xBarStatus As DevComponents.DotNetBar.Bar

End Class

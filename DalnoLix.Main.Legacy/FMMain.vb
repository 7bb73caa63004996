' Declares, as a designer-generated partial class, the control fields of the form FMMain, which
' derives from DotNetBar's OfficeForm and implements ShareModuleV104.IMDIForm. The fields cover
' ribbon tabs, tab groups and bars, button items, commands, dock bars, labels, a tab strip, two
' WinForms timers, a project message control and one private GlobalEvent reference. Every field
' except components is declared WithEvents. Any method in the class with a matching Handles clause
' is therefore bound to whatever instance the field holds at that moment. Such handlers run only
' after an instance has been assigned to the field.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports DevComponents.DotNetBar

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FMMain
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements ShareModuleV104.IMDIForm

    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#Region "System"
    ''' <summary>
    ''' Public and Friend fields can be reached from outside this class, so renaming or retyping one
    ''' may affect code beyond this partial class, while Private ones are limited to FMMain's own
    ''' partial parts.
    ''' </summary>
    Public WithEvents menuConnectionSetup As DevComponents.DotNetBar.ButtonItem
    Public WithEvents menuDBBack As DevComponents.DotNetBar.ButtonItem
    Public WithEvents mnu2Log As DevComponents.DotNetBar.ButtonItem
    Public WithEvents xToolStripMenuItemReg As DevComponents.DotNetBar.ButtonItem
    Public WithEvents xRibbonTabSystemConfig As DevComponents.DotNetBar.RibbonTabItem
    Public WithEvents xStyleManager As DevComponents.DotNetBar.StyleManager
    ''' <summary>
    ''' Private, unlike most of the ribbon members around it, so only code inside FMMain can read or
    ''' replace this caption bar.
    ''' </summary>
    Private WithEvents xRibbonBarCaption As DevComponents.DotNetBar.RibbonBar
    Public WithEvents mnu2Dept As DevComponents.DotNetBar.ButtonItem
    Public WithEvents mnuFileModifyPassword As DevComponents.DotNetBar.ButtonItem
    Public WithEvents xSysClearHistory As DevComponents.DotNetBar.ButtonItem
    Public WithEvents mnuLocalHelp As DevComponents.DotNetBar.ButtonItem
    Public WithEvents mnu2Exit As DevComponents.DotNetBar.ButtonItem
    Public WithEvents mnu2Operator As DevComponents.DotNetBar.ButtonItem
    Public WithEvents mnu2GoodsInfo As DevComponents.DotNetBar.ButtonItem
    Public WithEvents xMenuTankGroup As DevComponents.DotNetBar.ButtonItem
    Public WithEvents mnu2Tank As DevComponents.DotNetBar.ButtonItem
    Public WithEvents mnu2Provider As DevComponents.DotNetBar.ButtonItem
    Public WithEvents mnu2Client As DevComponents.DotNetBar.ButtonItem
    Public WithEvents xRibbonSystem3 As DevComponents.DotNetBar.RibbonBar
    Public WithEvents mnu2Car As DevComponents.DotNetBar.ButtonItem
    Public WithEvents MenuItemTrain As DevComponents.DotNetBar.ButtonItem
    Public WithEvents mnu2Ship As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xDockBarLeft As DevComponents.DotNetBar.Bar
    Friend WithEvents DockContainerItem3 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents xLabelSystem As DevComponents.DotNetBar.LabelItem
    Friend WithEvents labValid As DevComponents.DotNetBar.LabelItem
    ''' <summary>
    ''' DotNetBar Command objects can be attached to several items, so one handler on a command can
    ''' serve every item bound to it rather than one Click handler per button.
    ''' </summary>
    Friend WithEvents xCmdConfigEnd As DevComponents.DotNetBar.Command
    Friend WithEvents xCalcTool As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents DockContainerItem4 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Private WithEvents xSwitchCaption As DevComponents.DotNetBar.SwitchButtonItem
    Private WithEvents xLabCaption As DevComponents.DotNetBar.LabelItem
    Friend WithEvents DockContainerItem5 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents TabStrip1 As DevComponents.DotNetBar.TabStrip
    Friend WithEvents TabItem2 As DevComponents.DotNetBar.TabItem
    Friend WithEvents xHelp As DevComponents.DotNetBar.LabelItem
    Public WithEvents xCommPanel As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Public WithEvents xShowNowTime As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xUserCaption As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread only while Enabled, so its handler
    ''' can update controls such as the time display without marshalling.
    ''' </summary>
    Friend WithEvents xTimerShowTime As System.Windows.Forms.Timer
    Friend WithEvents xDockBarBottom As DevComponents.DotNetBar.Bar
    Friend WithEvents DockContainerItem6 As DevComponents.DotNetBar.DockContainerItem
    ''' <summary>
    ''' A second UI-thread timer, separate from the clock timer, so the two intervals and Enabled
    ''' states can be changed independently.
    ''' </summary>
    Friend WithEvents xTimerCheckComm As System.Windows.Forms.Timer
    ''' <summary>
    ''' Typed as the project's own UCMessage control rather than a library type, and WithEvents, so
    ''' this form can handle events that UCMessage raises.
    ''' </summary>
    Friend WithEvents xMessage As UCMessage
    Friend WithEvents xWorkShift As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer5 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xBtnLogin2 As DevComponents.DotNetBar.ButtonItem
    Public WithEvents RibbonPanel1 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents xRibbonTabItemReportAndquery As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents RibbonBar3 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xQueryMessage As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' RibbonTabItemGroup fields group ribbon tabs under a shared header; being Public, other
    ''' classes can change them.
    ''' </summary>
    Public WithEvents xRibbonGroupQuery As DevComponents.DotNetBar.RibbonTabItemGroup
    Public WithEvents xRibbonGroupConfig As DevComponents.DotNetBar.RibbonTabItemGroup
    Public WithEvents xRibbonGroupView As DevComponents.DotNetBar.RibbonTabItemGroup
    Public WithEvents xRibbonGroupAccess As DevComponents.DotNetBar.RibbonTabItemGroup
    Public WithEvents xCmdUser As DevComponents.DotNetBar.Command
    Public WithEvents xCmdDempartment As DevComponents.DotNetBar.Command
    Friend WithEvents xCmdTank As DevComponents.DotNetBar.Command
    Friend WithEvents xCmdTankGroup As DevComponents.DotNetBar.Command
    Friend WithEvents xCmdProduct As DevComponents.DotNetBar.Command
    Public WithEvents xRibbonGroupExport As DevComponents.DotNetBar.RibbonTabItemGroup
    Public WithEvents xRibbonGroupAddIns As DevComponents.DotNetBar.RibbonTabItemGroup
#End Region

#Region "System fiedls"

    ''' <summary>
    ''' A Private WithEvents field set to Nothing raises no handled events, and assigning a new
    ''' GlobalEvent instance unhooks the old one's handlers and hooks the new one's.
    ''' </summary>
    Private WithEvents _GlobalEvent As GlobalEvent

#End Region

End Class

' Declares the designer-generated part of the application's main window: a DotNetBar office-style
' form that serves as the host, MDI container and V1 host. It holds the docking bars, status bar,
' ribbon groups, timers and message control the form arranges, along with a reflection flag
' constant, a command event and two private fields used by the rest of the class.
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.Main
Imports Lorvinix.WinForm
Imports Lorvinix.TemplateList
Imports Lorvinix.Exceptions
Imports DalnoLix.Themes
Imports DalnoLix.Contracts.Main.V1
Imports DalnoLix.ShareModule

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FMMain
    Inherits Global.DevComponents.DotNetBar.OfficeForm
    Implements IHostMainUI, Contracts.Main.IMDIForm, IHostMainV1


#Region " 窗体设计器生成的代码 "

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' The controls below are declared WithEvents, so any method in the class with a matching
    ''' Handles clause is attached to them as soon as the designer code assigns each field.
    ''' </summary>
    Friend WithEvents DockSite8 As DevComponents.DotNetBar.DockSite
    Friend WithEvents xBarManager As DevComponents.DotNetBar.DotNetBarManager
    Friend WithEvents xBarStatus As DevComponents.DotNetBar.Bar
    Friend WithEvents xDockBarLeft As DevComponents.DotNetBar.Bar
    Friend WithEvents DockContainerItem3 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents labValid As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xCalcTool As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents DockContainerItem4 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents xSwitchCaption As DevComponents.DotNetBar.SwitchButtonItem
    Friend WithEvents xLabCaption As DevComponents.DotNetBar.LabelItem
    Friend WithEvents DockContainerItem5 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents TabStrip1 As DevComponents.DotNetBar.TabStrip
    Friend WithEvents TabItem2 As DevComponents.DotNetBar.TabItem
    Friend WithEvents xHelp As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xCommPanel As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents xShowNowTime As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xUserCaption As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' Being WithEvents, this timer's Tick handlers are bound through Handles clauses rather than
    ''' AddHandler, so replacing the field instance moves those handlers to the new timer.
    ''' </summary>
    Friend WithEvents xTimerShowTime As System.Windows.Forms.Timer
    Friend WithEvents xDockBarBottom As DevComponents.DotNetBar.Bar
    Friend WithEvents DockContainerItem6 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents xTimerCheckComm As System.Windows.Forms.Timer
    Friend WithEvents xMessage As UCMessage
    Friend WithEvents xWorkShift As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer5 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xBtnLogin2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonPanel1 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents xRibbonTabItemReportAndquery As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents RibbonBar3 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents xQueryMessage As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' These ribbon tab groups are separate fields, so each group can be reached and changed by
    ''' name at runtime.
    ''' </summary>
    Friend WithEvents xRibbonGroupQuery As DevComponents.DotNetBar.RibbonTabItemGroup
    Friend WithEvents xRibbonGroupConfig As DevComponents.DotNetBar.RibbonTabItemGroup
    Friend WithEvents xRibbonGroupView As DevComponents.DotNetBar.RibbonTabItemGroup
    Friend WithEvents xRibbonGroupAccess As DevComponents.DotNetBar.RibbonTabItemGroup
    Friend WithEvents xRibbonGroupExport As DevComponents.DotNetBar.RibbonTabItemGroup
    Friend WithEvents xRibbonGroupAddIns As DevComponents.DotNetBar.RibbonTabItemGroup
#End Region

#Region " 私有字段 "

    ''' <summary>
    ''' Instance, Static, Public and NonPublic together let a reflection lookup see every member,
    ''' whatever its visibility and whether or not it is shared; the Get/Set Field and Property
    ''' flags add read and write access for calls such as InvokeMember.
    ''' </summary>
    Private Const _BindingFlagsDef As System.Reflection.BindingFlags = System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Static Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.GetField Or System.Reflection.BindingFlags.SetField Or System.Reflection.BindingFlags.GetProperty Or System.Reflection.BindingFlags.SetProperty

    ''' <summary>
    ''' Raises the command event required by IHostMainUI; when no handler is attached, RaiseEvent
    ''' does nothing and throws nothing.
    ''' </summary>
    Public Event eCommandHandle As IHostMainUI.eCommandHandleEventHandler Implements IHostMainUI.eCommandHandle

    Private _LocalVarSaveProxy As DalnoLix.ShareModule.AppDataStorageDictionaryConfig
    Private _LabelHelpForeColor As Color

#End Region


End Class

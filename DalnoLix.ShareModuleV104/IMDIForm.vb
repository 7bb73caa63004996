' Contract for the main host form. Modules use it to merge their ribbon containers and status
' bars, to dock user controls on the left, right or bottom, to set the caption and to show child
' forms. Through ICommandUserControl the host also binds and looks up commands. Each add method
' has a matching remove method.
Imports DevComponents.DotNetBar
Imports System.Windows.Forms
Imports Lorvinix.ShareModuleV103

Public Interface IMDIForm
    Inherits ICommandUserControl
    ''' <summary>
    ''' 设定主窗体需要显示的标题
    ''' </summary>
    ''' <param name="pText"></param>
    ''' <remarks></remarks>
    Sub setCaptionText(ByVal pText As String)
    Function getForm() As Form

    Sub addRibbonMergeContainer(ByVal pContainer As RibbonBarMergeContainer)
    Sub removeMergeContainer(ByVal pContainer As RibbonBarMergeContainer)
    Sub addStatusBarContainer(ByVal pContainer As Bar)
    Sub removeStatusBarContainer(ByVal pContainer As Bar)
    Sub addLeftDockControl(ByVal pControl As System.Windows.Forms.UserControl)
    Sub removeLeftDockControl(ByVal pControl As System.Windows.Forms.UserControl)
    Sub addRightDockControl(ByVal pControl As System.Windows.Forms.UserControl)
    Sub removeRightDockControl(ByVal pControl As System.Windows.Forms.UserControl)
    Sub addBottomDockControl(ByVal pControl As System.Windows.Forms.UserControl, ByVal pInit As Boolean)
    Sub removeBottomDockControl(ByVal pControl As System.Windows.Forms.UserControl)
    Sub showBottomDockControl(ByVal pControl As System.Windows.Forms.UserControl)
    Sub hideBottomDockControl(ByVal pControl As System.Windows.Forms.UserControl)
    Function existBottomDockControl(ByVal pControlName As String) As Boolean
    ''' <summary>
    ''' This overload works by name; existBottomDockControl lets a caller check the name first.
    ''' </summary>
    Sub showBottomDockControl(ByVal pControlName As String)
    Sub resizeDockControl()
    Sub showMDIChildren(ByVal pChildren As Form)

    
End Interface

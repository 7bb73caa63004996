' Contracts for the main shell window. IMainForm adds status messages and access to the underlying
' Form on top of command lookup from ICommandUserControl. IMDIForm builds on IMainForm with add
' and remove pairs for ribbon merge containers, status bars and user controls docked left, right
' or bottom, plus display of MDI children.
Imports DevComponents.DotNetBar

''' <summary>
''' 主窗体接口
''' </summary>
Public Interface IMainForm
    Inherits ICommandUserControl

    Sub showMessage(ByVal pMessage As String, _
                         ByVal pShowLocation As EMGlobalMessageShowLocation, _
                         ByVal pMessageStatus As EMMessageStatus, _
                         ByVal pTimeout As Integer)

    ''' <summary>
    ''' 主窗体返回
    ''' </summary>
    Function getForm() As Form

End Interface

''' <summary>
''' 多文档mdi窗体接口
''' </summary>
Public Interface IMDIForm
    Inherits IMainForm

    Sub addRibbonMergeContainer(ByVal pContainer As RibbonBarMergeContainer)

    Sub removeMergeContainer(ByVal pContainer As RibbonBarMergeContainer)

    Sub addStatusBarContainer(ByVal pContainer As Bar)

    Sub removeStatusBarContainer(ByVal pContainer As Bar)

    Sub addLeftDockControl(ByVal pControl As UserControl)

    Sub removeLeftDockControl(ByVal pControl As UserControl)

    Sub addRightDockControl(ByVal pControl As UserControl)

    Sub removeRightDockControl(ByVal pControl As UserControl)

    Sub addBottomDockControl(ByVal pControl As UserControl, ByVal pInit As Boolean)

    Sub removeBottomDockControl(ByVal pControl As UserControl)

    Sub showBottomDockControl(ByVal pControl As UserControl)

    Sub hideBottomDockControl(ByVal pControl As UserControl)

    Function existBottomDockControl(ByVal pControlName As String) As Boolean

    ''' <summary>
    ''' This name-based overload works together with existBottomDockControl, so callers holding only
    ''' a control name can check for a bottom panel and show it.
    ''' </summary>
    Sub showBottomDockControl(ByVal pControlName As String)

    Sub resizeDockControl()

    Sub showMDIChildren(ByVal pChildren As Form)

End Interface

' Declares the main MDI window that modules plug into. It shows messages, merges ribbon bars and
' status bars, docks user controls on the left, right or bottom, and shows child forms. It also
' inherits ICommandUserControl, so the same window binds and looks up commands.
Imports DevComponents.DotNetBar
Imports Lorvinix.ShareModuleV200
Imports System.Windows.Forms

Public Interface IMDIForm
    Inherits ICommandUserControl

    ''' <summary>
    ''' pShowLocation takes single-bit values, so one call can name several places, e.g.
    ''' statusControl Or toastNotification = 9.
    ''' </summary>
    Sub showMessage(pMessage As String, pShowLocation As EMGlobalMessageShowLocation, pMessageStatus As EMMessageStatus, Optional ByVal pTimeout As Integer = 0)
    Function getForm() As Form

    Sub addRibbonMergeContainer(pContainer As DevComponents.DotNetBar.RibbonBarMergeContainer)
    Sub removeMergeContainer(pContainer As DevComponents.DotNetBar.RibbonBarMergeContainer)

    Sub addStatusBarContainer(pContainer As DevComponents.DotNetBar.Bar)
    Sub removeStatusBarContainer(pContainer As DevComponents.DotNetBar.Bar)


    Sub addLeftDockControl(ByVal pControl As Windows.Forms.UserControl)
    Sub removeLeftDockControl(ByVal pControl As Windows.Forms.UserControl)

    Sub addRightDockControl(ByVal pControl As Windows.Forms.UserControl)
    Sub removeRightDockControl(ByVal pControl As Windows.Forms.UserControl)

    Sub addBottomDockControl(ByVal pControl As Windows.Forms.UserControl, ByVal pInit As Boolean)
    Sub removeBottomDockControl(ByVal pControl As Windows.Forms.UserControl)

    Sub showBottomDockControl(ByVal pControl As Windows.Forms.UserControl)
    Sub hideBottomDockControl(ByVal pControl As Windows.Forms.UserControl)
    ''' <summary>
    ''' Bottom-docked controls can be checked and shown by name as well as by reference.
    ''' </summary>
    Function existBottomDockControl(ByVal pControlName As String) As Boolean
    Sub showBottomDockControl(ByVal pControlName As String)


    Sub resizeDockControl()

    Sub showMDIChildren(pChildren As Form)

End Interface

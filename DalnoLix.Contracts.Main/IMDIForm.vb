Imports DevComponents.DotNetBar

''' <summary>
''' Show a mdi formular
''' </summary>
Public Interface IMDIForm
    Inherits IMainForm

    ''' <summary>
    ''' add a ribbon bar menu 
    ''' </summary>
    Sub addRibbonMergeContainer(ByVal pContainer As RibbonBarMergeContainer)
    ''' <summary>
    ''' remove a ribbon bar menu
    ''' </summary>
    Sub removeMergeContainer(ByVal pContainer As RibbonBarMergeContainer)
    ''' <summary>
    ''' add a status bar container
    ''' </summary>
    Sub addStatusBarContainer(ByVal pContainer As Bar)
    ''' <summary>
    ''' remove a status bar container
    ''' </summary>
    Sub removeStatusBarContainer(ByVal pContainer As Bar)
    ''' <summary>
    ''' add a user dock control to left
    ''' </summary>
    Sub addLeftDockControl(ByVal pControl As System.Windows.Forms.UserControl, ByVal pCaption As String)
    ''' <summary>
    ''' remove a user dock control from left panel
    ''' </summary>
    Sub removeLeftDockControl(ByVal pControl As System.Windows.Forms.UserControl)
    ''' <summary>
    ''' add a user dock control to right panel
    ''' </summary>
    Sub addRightDockControl(ByVal pControl As System.Windows.Forms.UserControl, ByVal pCaption As String)
    ''' <summary>
    ''' remove a user dock control from right panel
    ''' </summary>
    Sub removeRightDockControl(ByVal pControl As System.Windows.Forms.UserControl)
    ''' <summary>
    ''' add a user  dock control to bottom panel
    ''' </summary>
    ''' <param name="pInit">true will check whether this control is added already at every application is opened</param>
    Sub addBottomDockControl(ByVal pControl As System.Windows.Forms.UserControl, ByVal pInit As Boolean, ByVal pCaption As String)
    ''' <summary>
    ''' remove a user dock control from bottom panel
    ''' </summary>
    Sub removeBottomDockControl(ByVal pControl As System.Windows.Forms.UserControl)
    ''' <summary>
    ''' show a user control in bottom panels
    ''' </summary>
    Sub showBottomDockControl(ByVal pControl As System.Windows.Forms.UserControl)
    ''' <summary>
    ''' hide a user control in bottom panels
    ''' </summary>
    Sub hideBottomDockControl(ByVal pControl As System.Windows.Forms.UserControl)
    ''' <summary>
    ''' check whether a user control is available in bottom panels
    ''' </summary>
    Function existBottomDockControl(ByVal pControlName As String) As Boolean
    ''' <summary>
    ''' show a user control in bottom panels
    ''' </summary>
    Sub showBottomDockControl(ByVal pControlName As String)
    ''' <summary>
    ''' resize dock control
    ''' </summary>
    Sub resizeDockControl()
    ''' <summary>
    ''' show a mdi children on main form
    ''' </summary>
    Sub showMDIChildren(ByVal pChildren As System.Windows.Forms.Form)
End Interface

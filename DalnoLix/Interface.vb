' Contracts that components implement: worker lifecycles (ISoldier and its descendants), a plugin
' command chain with IBaseCommand at its base, the MDI host form, and load/check/save contracts
' for form parts. Commands report outcomes as HandleResult(Of String), while soldiers return
' Boolean. IPluginCommander.initForm receives an IMDIForm, which links plugins to the host form.
' Form-part contracts come in two variants that differ in how checkReady reports readiness.
Imports Lorvinix.ShareModel
Imports Lorvinix.DBProxy
Imports DevComponents.DotNetBar

Public Interface IData
    ReadOnly Property mGID As Guid
    ReadOnly Property mName As String
End Interface


''' <summary>
''' Disposable worker whose init and run return Boolean success, with settable mHalt and mInitOK
''' flags.
''' </summary>
Public Interface ISoldier
    Inherits IDisposable
    Property mHalt As Boolean
    Property mInitOK As Boolean
    Function init() As Boolean
    Function run() As Boolean

End Interface

''' <summary>
''' Adds restart, suspend/comeback and disposeForRestart to the soldier lifecycle; IRestartCommander
''' declares the same four members for commands.
''' </summary>
Public Interface ICaptain
    Inherits ISoldier
    Sub restart()
    Function suspend() As Boolean
    Function comeback() As Boolean
    Sub disposeForRestart()
End Interface

''' <summary>
''' A soldier that exposes runThread as a separate entry point beside run.
''' </summary>
Public Interface IThreadSoldier
    Inherits ISoldier
    Sub runThread()

End Interface

''' <summary>
''' The same suspend/comeback pair as ICaptain plus an mSuspend flag, for types outside the soldier
''' family.
''' </summary>
Public Interface ISuspendable
    Property mSuspend As Boolean
    Function suspend() As Boolean
    Function comeback() As Boolean
End Interface

Public Interface ILoadable
    Property mLoaded As Boolean
End Interface

Public Interface IArm
    Inherits IDisposable
    Function init() As Boolean

End Interface

Public Interface IRestartCommander
    Inherits IBaseCommand
    Sub restart()
    Function suspend() As Boolean
    Function comeback() As Boolean
    Sub disposeForRestart()
End Interface

''' <summary>
''' Top of the chain ICommander, IPluginCommander, IRestartCommander, IBaseCommand, so an
''' implementer supplies all their members; getExtendKey returns an ExtendModuleEnum value such as
''' tankMonitor = 4.
''' </summary>
Public Interface ICommander
    Inherits IPluginCommander
    Function getExtendKey() As ExtendModuleEnum

End Interface

''' <summary>
''' Lets a plugin entry type hand out its commander.
''' </summary>
Public Interface IPluginIndex
    ReadOnly Property GetCommander As IPluginCommander
End Interface

Public Interface IPluginCommander
    Inherits IRestartCommander
    Function initForm(pMDI As IMDIForm) As HandleResult(Of String)

End Interface


''' <summary>
''' run takes MissionProgressCaller and MissionCompleteCaller delegates, so progress and completion
''' can be passed back through callbacks as well as the Boolean result.
''' </summary>
Public Interface IExtraSoldier
    Inherits IArm
    Function run(ByVal pProgressCaller As MissionProgressCaller, ByVal pCompleteCaller As MissionCompleteCaller) As Boolean
    Sub halt()
End Interface

''' <summary>
''' Selection dialog contract whose chosen row and value are read through mSelectRow and
''' mSelectValue.
''' </summary>
Public Interface IFormSelect
    ReadOnly Property mSelectRow As DataRow
    Sub showSelectDialog()
    ReadOnly Property mSelectValue As Object
End Interface

Public Interface IBindingItem
    ReadOnly Property mBindText As String
    ReadOnly Property mBindValue As Object
End Interface

''' <summary>
''' Base of the command chain; init and run return HandleResult(Of String), and clearHistory takes a
''' cutoff time as IHistoryClear does.
''' </summary>
Public Interface IBaseCommand
    Inherits IDisposable
    Function init() As HandleResult(Of String)
    Function getExtendName() As String
    ReadOnly Property mInitOK As Boolean
    Function closingCancel() As Boolean
    Function needPassword() As Boolean
    Property mHalt As Boolean
    Sub clearHistory(ByVal pTime As Date)
    Function run() As HandleResult(Of String)
End Interface

''' <summary>
''' 含有局部历史数据的需要实现此接口
''' </summary>
''' <remarks></remarks>
Public Interface IHistoryClear
    Inherits IDisposable
    Sub clearHistory(ByVal pTime As Date)
    Sub clearHistory()
End Interface

''' <summary>
''' The ribbon, status bar and each dock area have matching add/remove pairs, so a plugin can detach
''' what it attached; bottom-dock controls can also be found and shown by name.
''' </summary>
Public Interface IMDIForm
    Inherits ICommandUserControl
    Sub setCaptionText(ByVal pText As String)
    Function getForm() As Form

    Sub addRibbonMergeContainer(ByVal pContainer As DevComponents.DotNetBar.RibbonBarMergeContainer)

    Sub removeMergeContainer(ByVal pContainer As DevComponents.DotNetBar.RibbonBarMergeContainer)
    Sub addStatusBarContainer(ByVal pContainer As DevComponents.DotNetBar.Bar)
    Sub removeStatusBarContainer(ByVal pContainer As DevComponents.DotNetBar.Bar)
    Sub addLeftDockControl(ByVal pControl As UserControl)
    Sub removeLeftDockControl(ByVal pControl As UserControl)
    Sub addRightDockControl(ByVal pControl As UserControl)
    Sub removeRightDockControl(ByVal pControl As UserControl)
    Sub addBottomDockControl(ByVal pControl As UserControl)
    Sub removeBottomDockControl(ByVal pControl As UserControl)
    Function existBottomDockControl(ByVal pControlName As String) As Boolean
    Sub showBottomDockControl(ByVal pControlName As String)
    Sub resizeDockControl()
    Sub showMDIChildren(pChildren As Form)
End Interface

Public Interface ICommandUserControl
    Sub bindingCommand(ByVal pCommand As DevComponents.DotNetBar.Command, ByVal pControlName As String)
End Interface

''' <summary>
''' bindEvent and breakEvent pair up to attach and detach handlers.
''' </summary>
Public Interface IRunControl
    Inherits ILoadable
    Property mHalt As Boolean
    Sub bindEvent()
    Sub breakEvent()
    Sub run()
    Sub disposeMe()
End Interface

Public Interface IMDIChildForm
    Inherits IRunControl
    Sub setObject(ByVal pObjectGID As Guid, ByVal pUserState As Object)

End Interface

''' <summary>
''' checkReady returns Boolean and takes an optional pThrowException flag defaulting to False;
''' IMMSControl2 returns HandleResult(Of String) for the same check.
''' </summary>
Public Interface IMMSControl
    Inherits ILoadable
    Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean
    Sub loadData()
    Sub saveData(ByVal pSaveToStorage As Boolean)
End Interface

''' <summary>
''' Form part tied to one tank through mTankGID that raises changed.
''' </summary>
Public Interface ITankFormPart
    Inherits IMMSControl
    Property mTankGID As Guid
    Event changed As EventHandler
End Interface

Public Interface ITankFormPartContainer
    Inherits IMMSControl
    Property mTankGID As Guid
    Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
End Interface

Public Interface IMMSControl2
    Inherits ILoadable
    Function checkReady() As HandleResult(Of String)
    Sub loadData()
    Sub saveData(ByVal pSaveToStorage As Boolean)
End Interface

Public Interface IFormPart
    Inherits IMMSControl
    Event changed As EventHandler
End Interface

Public Interface IFormPart2
    Inherits IMMSControl2
    Event changed As EventHandler
End Interface

Public Interface IFormPartContainer
    Inherits IMMSControl
    Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
End Interface

Public Interface IFormPartContainer2
    Inherits IMMSControl2
    Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
End Interface

''' <summary>
''' Load and save, each returning Boolean success.
''' </summary>
Public Interface ISecretary
    Function load() As Boolean
    Function save() As Boolean
End Interface

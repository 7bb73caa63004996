' Lifecycle contract for a form part: it loads data, binds and breaks events, runs, checks
' readiness with a submit flag, and saves, optionally to storage. Change notification goes through
' eChanged and raiseChangedEvent. In this version, bindEvent, breakEvent and run all return
' SuccessFailResult, and mLoaded and mHalt are settable flags.
Option Explicit On
Option Strict On
Option Infer On
Imports Lorvinix.ShareModule
Public Interface IFormPart3

#Region "校验"

    ''' <summary>
    ''' 检查控件数据是否准备好</summary>
    Function checkReady(sender As Object, pSubmit As Boolean) As YesNoResult
    Event eChanged As EventHandler
    Sub raiseChangedEvent(sender As Object, e As EventArgs)
#End Region

#Region "加载"
    ''' <summary>
    ''' 加载数据</summary>
    Function loadData() As SuccessFailResult
#End Region

#Region "保存"
    ''' <summary>
    ''' 保存数据</summary>
    Function saveData(pSaveToStorage As Boolean) As SuccessFailResult
#End Region

    Function bindEvent() As SuccessFailResult
    Function breakEvent() As SuccessFailResult
    Function run() As SuccessFailResult

    Property mLoaded As Boolean
    Property mHalt As Boolean
    Sub disposeMe()
End Interface

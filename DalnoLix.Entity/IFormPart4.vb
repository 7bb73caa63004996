' Same members as IFormPart3, except that bindEvent and breakEvent return nothing and start
' replaces run, returning SuccessFailResult. IFormPartContainer4 extends this contract with hooks
' for child changes and control display.
Option Explicit On
Option Strict On
Option Infer On
Imports Lorvinix.ShareModule
Public Interface IFormPart4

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

    Sub bindEvent()
    Sub breakEvent()
    Function start() As SuccessFailResult

    Property mLoaded As Boolean
    Property mHalt As Boolean
    Sub disposeMe()
End Interface

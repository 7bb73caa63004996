' Defines two handle-result types whose result code is EMHandleResult and whose status is an
' Integer. Each type keeps shared, ready-made OK and fail instances, and HandleResult also keeps a
' cancel instance. The matching property hands out a fresh instance in place of a cached one
' whenever that cached instance has picked up an info message. The conversion methods fold the
' handle codes into EMSuccessFail: handleOK and handleEnd become success, handleFail and
' handleCancel become failure, and any other code becomes resultDoNothing.
Imports Lorvinix.Contracts.Share
Imports Newtonsoft.Json

Namespace Lorvinix.ShareModule

''' <summary>
''' 所有 处理的 返回结果 基本类型； 
''' </summary>
<Serializable, JsonObject(MemberSerialization.OptIn)>
Public Class HandleInfoResult(Of T)
    Inherits InfoResultBase(Of EMHandleResult, Integer, T)
    ''' <summary>
    ''' Shared fields in a generic class exist once per closed type, so HandleInfoResult(Of String)
    ''' and HandleInfoResult(Of Integer) each hold their own cached instances.
    ''' </summary>
    Private Shared _OKResult As New HandleInfoResult(Of T)(EMHandleResult.handleOK)
    Private Shared _FailResult As New HandleInfoResult(Of T)(EMHandleResult.handleFail)

#Region "构造"

    Public Sub New()

    End Sub
    Public Sub New(pResult As EMHandleResult)
        MyBase.New(pResult)
    End Sub
    Public Sub New(pResult As EMHandleResult, pValue As T)
        MyBase.New(pResult, pValue)
    End Sub
    Public Sub New(pResult As EMHandleResult, pInfo As String)
        MyBase.New(pResult, pInfo)
    End Sub
#End Region
    ''' <summary>
    ''' 成功 返回值提示
    ''' 并且 只  加载（取值）一次
    ''' </summary>
    Public Shared ReadOnly Property mOKResult() As HandleInfoResult(Of T)
        Get
            ' The cached instance is shared and mutable; once any caller sets its mInfo, the next
            ' read replaces it with a new handleOK instance. Only a non-empty mInfo triggers this
            ' replacement.
            If (Not String.IsNullOrEmpty(_OKResult.mInfo)) Then _OKResult = New HandleInfoResult(Of T)(EMHandleResult.handleOK)
            Return _OKResult
        End Get
    End Property


    Public Shared ReadOnly Property mFailResult() As HandleInfoResult(Of T)
        Get
            ' The fail instance follows the same rule as mOKResult: it is rebuilt only when its
            ' mInfo is no longer empty.
            If (Not String.IsNullOrEmpty(_FailResult.mInfo)) Then _FailResult = New HandleInfoResult(Of T)(EMHandleResult.handleFail)
            Return _FailResult
        End Get
    End Property
    ''' <summary>
    ''' Each call returns a new instance, unlike the cached properties, so the caller may modify it
    ''' freely; pResult is passed through as given.
    ''' </summary>
    Public Shared Function createNotOKResult(pResult As EMHandleResult, pInfo As String) As HandleInfoResult(Of T)
        Return New HandleInfoResult(Of T)(pResult, pInfo)
    End Function
    Public Shared Function createOKResult(pValue As T) As HandleInfoResult(Of T)
        Return New HandleInfoResult(Of T)(EMHandleResult.handleOK, pValue)
    End Function

    ''' <summary>
    ''' 用于 解决 泛型 的 类型 不同 时 ，所用的 赋值问题
    ''' </summary>
    ''' <param name="pResult"></param>
    ''' <param name="pInfo"></param>
    Public Sub setInfo(pResult As EMHandleResult, pInfo As String)
        ' Copying only the code and the message lets a result of one T take over the outcome of a
        ' result of another T, without touching the value.
        Me.mResult = pResult
        Me.mInfo = pInfo
    End Sub

    ''' <summary>
    ''' Returns the instance typed as HandleInfoResult(Of T), so callers avoid a cast.
    ''' </summary>
    Function getSelf() As HandleInfoResult(Of T)
        Return Me
    End Function

    ''' <summary>
    ''' 转换为 普通 成功失败的返回结果
    ''' </summary>
    ''' <returns></returns>
    Function toSuccessFailResult() As SuccessFailResult
        Dim vSuccessFailResult As New SuccessFailResult()
        ' For example, handleEnd maps to resultSuccess and handleCancel maps to resultFail.
        Select Case Me.mResult
            Case EMHandleResult.handleOK, EMHandleResult.handleEnd
                vSuccessFailResult.mResult = EMSuccessFail.resultSuccess
            Case EMHandleResult.handleFail, EMHandleResult.handleCancel
                vSuccessFailResult.mResult = EMSuccessFail.resultFail
            Case Else
                vSuccessFailResult.mResult = EMSuccessFail.resultDoNothing
        End Select
        ' Only the code and the message carry over; the value is dropped because SuccessFailResult
        ' takes no type parameter.
        vSuccessFailResult.mInfo = Me.mInfo
        Return vSuccessFailResult
    End Function

    ''' <summary>
    ''' 转换为 普通 成功失败的返回结果
    ''' </summary>
    ''' <returns></returns>
    Function toSuccessFailResultT() As SuccessFailResult(Of T)
        Dim vSuccessFailResult As New SuccessFailResult(Of T)()
        Select Case Me.mResult
            Case EMHandleResult.handleOK, EMHandleResult.handleEnd
                vSuccessFailResult.mResult = EMSuccessFail.resultSuccess
            Case EMHandleResult.handleFail, EMHandleResult.handleCancel
                vSuccessFailResult.mResult = EMSuccessFail.resultFail
            Case Else
                vSuccessFailResult.mResult = EMSuccessFail.resultDoNothing
        End Select
        vSuccessFailResult.mInfo = Me.mInfo
        ' Unlike toSuccessFailResult, the generic form also carries mValue across.
        vSuccessFailResult.mValue = Me.mValue
        Return vSuccessFailResult
    End Function
End Class


''' <summary>
''' 所有 处理的 返回结果 基本类型； 
''' </summary>
<Serializable, JsonObject(MemberSerialization.OptIn)>
Public Class HandleResult(Of TValue)
    Inherits InfoResultBase(Of EMHandleResult, Integer, TValue)
    ''' <summary>
    ''' Cached per closed type; the cancel instance is added alongside the OK and fail instances.
    ''' </summary>
    Private Shared _OKResult As New HandleResult(Of TValue)(EMHandleResult.handleOK)
    Private Shared _FailResult As New HandleResult(Of TValue)(EMHandleResult.handleFail)
    Private Shared _CancelResult As New HandleResult(Of TValue)(EMHandleResult.handleCancel)

#Region "构造"

    Public Sub New()

    End Sub
    Public Sub New(pResult As EMHandleResult)
        MyBase.New(pResult)
    End Sub
    Public Sub New(pResult As EMHandleResult, pValue As TValue)
        MyBase.New(pResult, pValue)
    End Sub
#End Region
    ''' <summary>
    ''' 成功 返回值提示
    ''' 并且 只  加载（取值）一次
    ''' </summary>
    Public Shared ReadOnly Property mOKResult() As HandleResult(Of TValue)
        Get
            If (Not String.IsNullOrEmpty(_OKResult.mInfo)) Then _OKResult = New HandleResult(Of TValue)(EMHandleResult.handleOK)
            Return _OKResult
        End Get
    End Property


    Public Shared ReadOnly Property mFailResult() As HandleResult(Of TValue)
        Get
            If (Not String.IsNullOrEmpty(_FailResult.mInfo)) Then _FailResult = New HandleResult(Of TValue)(EMHandleResult.handleFail)
            Return _FailResult
        End Get
    End Property

    Public Shared ReadOnly Property mCancelResult() As HandleResult(Of TValue)
        Get
            ' The cancel instance is rebuilt only when its mInfo has become non-empty, following
            ' the same rule as the OK and fail instances.
            If (Not String.IsNullOrEmpty(_CancelResult.mInfo)) Then _CancelResult = New HandleResult(Of TValue)(EMHandleResult.handleCancel)
            Return _CancelResult
        End Get
    End Property

    ''' <summary>
    ''' Unlike HandleInfoResult.createNotOKResult, this takes a value instead of a message and
    ''' always returns a new instance.
    ''' </summary>
    Public Shared Function createNotOKResult(pResult As EMHandleResult, pValue As TValue) As HandleResult(Of TValue)
        Return New HandleResult(Of TValue)(pResult, pValue)
    End Function
    Public Shared Function createOKResult(pValue As TValue) As HandleResult(Of TValue)
        Return New HandleResult(Of TValue)(EMHandleResult.handleOK, pValue)
    End Function

    Function getSelf() As HandleResult(Of TValue)
        Return Me
    End Function

    Function toHandleResult() As HandleResult
        ' Builds the non-generic HandleResult from the code and the message only, so the value and
        ' the status are lost.
        Return New HandleResult(Me.mResult, Me.mInfo)
    End Function

    ''' <summary>
    ''' 转换为 普通 成功失败的返回结果
    ''' </summary>
    ''' <returns></returns>
    Function toSuccessFailResult() As SuccessFailResult
        Dim vSuccessFailResult As New SuccessFailResult()
        ' Same mapping as in HandleInfoResult: handleOK and handleEnd become success, handleFail
        ' and handleCancel become failure, and any other code becomes resultDoNothing.
        Select Case Me.mResult
            Case EMHandleResult.handleOK, EMHandleResult.handleEnd
                vSuccessFailResult.mResult = EMSuccessFail.resultSuccess
            Case EMHandleResult.handleFail, EMHandleResult.handleCancel
                vSuccessFailResult.mResult = EMSuccessFail.resultFail
            Case Else
                vSuccessFailResult.mResult = EMSuccessFail.resultDoNothing
        End Select
        vSuccessFailResult.mInfo = Me.mInfo
        Return vSuccessFailResult
    End Function
End Class

End Namespace

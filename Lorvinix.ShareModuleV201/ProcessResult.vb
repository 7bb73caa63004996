' Describes one step of a multi-step operation: mResult says whether work continues or ends,
' mStatus holds success or failure, and mValue and mInfo carry an optional payload and message.
' Constructors chain so that mResult is set first, then status, value and info are layered on top.
' Shared factories and two cached instances cover common combinations. An optional progress
' counter runs from mMin to mMax through addStep, which raises eArrive on reaching the maximum,
' and the outcome can be copied into the other result types.
Imports Newtonsoft.Json

''' <summary>
''' 方法处理结果
''' </summary>
''' <typeparam name="TValue">伴随变量类型</typeparam>
<Serializable(),
Obsolete("此类由SucceeFailResult的mStatus字段类型EMNextStep来代替"),
JsonObject(MemberSerialization.OptIn)>
Public Class ProcessResult(Of TValue)
    Inherits FunctionResultBase(Of EMProcessResult, EMSuccessFail, TValue)

    '默认字段构造函数
    Private Shared _ContinueResult As ProcessResult(Of TValue) = New ProcessResult(Of TValue)(EMProcessResult.resultContinue, EMSuccessFail.resultSuccess)
    ''' <summary>
    ''' These two shared instances exist once per closed TValue type; mContinueResult and mEndResult
    ''' hand them out instead of creating a new result for each call.
    ''' </summary>
    Private Shared _EndResult As ProcessResult(Of TValue) = New ProcessResult(Of TValue)(EMProcessResult.resultEnd, EMSuccessFail.resultSuccess)

    '进度相关
    <JsonProperty()> Public mMax As Integer
    <JsonProperty()> Public mMin As Integer
    ''' <summary>
    ''' mStep begins at mMin in the progress constructor, and addStep caps it at mMax.
    ''' </summary>
    <JsonProperty()> Public mStep As Integer
    '事件定义
    Public Event eArrive As EventHandler

    Public Sub New()
    End Sub

    Public Sub New(ByVal pResult As EMProcessResult)
        Me.New()
        mResult = pResult
    End Sub

    Public Sub New(ByVal pResult As EMProcessResult, ByVal pStatus As EMSuccessFail)
        Me.New(pResult)
        mStatus = pStatus
    End Sub

    Public Sub New(ByVal pResult As EMProcessResult, ByVal pValue As TValue)
        Me.New(pResult)
        mValue = pValue
    End Sub

    Public Sub New(ByVal pResult As EMProcessResult, ByVal pStatus As EMSuccessFail, ByVal pInfo As String)
        Me.New(pResult)
        mStatus = pStatus
        mInfo = pInfo
    End Sub

    Public Sub New(ByVal pResult As EMProcessResult, ByVal pStatus As EMSuccessFail, ByVal pValue As TValue)
        Me.New(pResult, pValue)
        mStatus = pStatus
    End Sub

    Public Sub New(ByVal pResult As EMProcessResult, ByVal pStatus As EMSuccessFail, ByVal pValue As TValue, ByVal pInfo As String)
        Me.New(pResult, pValue)
        mStatus = pStatus
        mInfo = pInfo
    End Sub

    Public Sub New(ByVal pResult As EMProcessResult, ByVal pValue As String,
                                                     ByVal pMax As Integer, ByVal pMin As Integer)
        ' pValue is boxed and cast to TValue before chaining, then the counter starts at pMin.
        Me.New(pResult, CType(CObj(pValue), TValue))
        mMax = pMax
        mMin = pMin
        mStep = pMin
    End Sub

    ''' <summary>
    ''' Adds pProgress and caps the counter at mMax: with mMax 10 and mStep 8, addStep(5) gives 13,
    ''' which is clamped to 10, and eArrive fires. The event fires on every call that leaves mStep
    ''' at mMax, including later calls after arrival; a negative step lowers mStep with no floor at
    ''' mMin.
    ''' </summary>
    Public Sub addStep(ByVal pProgress As Integer)
        mStep += pProgress
        If mStep > mMax Then mStep = mMax
        If mStep = mMax Then RaiseEvent eArrive(Me, EventArgs.Empty)
    End Sub

    Public Shared ReadOnly Property mContinueResult As ProcessResult(Of TValue)
        Get
            ' Every caller shares this instance, so once any of them has written mInfo, a fresh
            ' instance replaces the cache; only mInfo is checked before reuse.
            If Not String.IsNullOrEmpty(ProcessResult(Of TValue)._ContinueResult.mInfo) Then
                ProcessResult(Of TValue)._ContinueResult = New ProcessResult(Of TValue)(EMProcessResult.resultContinue, EMSuccessFail.resultSuccess)
            End If
            Return ProcessResult(Of TValue)._ContinueResult
        End Get
    End Property

    Public Shared ReadOnly Property mEndResult As ProcessResult(Of TValue)
        Get
            ' Uses the same refresh rule as mContinueResult, applied to the end marker.
            If Not String.IsNullOrEmpty(ProcessResult(Of TValue)._EndResult.mInfo) Then
                ProcessResult(Of TValue)._EndResult = New ProcessResult(Of TValue)(EMProcessResult.resultEnd, EMSuccessFail.resultSuccess)
            End If
            Return ProcessResult(Of TValue)._EndResult
        End Get
    End Property

    Public Shared Function createEndResult(ByVal pStatus As EMSuccessFail) As ProcessResult(Of TValue)
        Return New ProcessResult(Of TValue)(EMProcessResult.resultEnd, pStatus)
    End Function

    ''' <summary>
    ''' An end result built from a value alone is always marked success.
    ''' </summary>
    Public Shared Function createEndResult(ByVal pValue As TValue) As ProcessResult(Of TValue)
        Dim resultl As New ProcessResult(Of TValue)(EMProcessResult.resultEnd)
        resultl.mStatus = EMSuccessFail.resultSuccess
        resultl.mValue = pValue
        Return resultl
    End Function

    Public Shared Function createEndResult(ByVal pStatus As EMSuccessFail, ByVal pValue As TValue) As ProcessResult(Of TValue)
        Return New ProcessResult(Of TValue)(EMProcessResult.resultEnd, pStatus, pValue)
    End Function

    Public Shared Function createEndResult(ByVal pStatus As EMSuccessFail, ByVal pInfo As String) As ProcessResult(Of TValue)
        Return New ProcessResult(Of TValue)(EMProcessResult.resultEnd, pStatus, pInfo)
    End Function

    Public Shared Function createContinueResult(ByVal pInfo As String) As ProcessResult(Of TValue)
        Dim resultl As New ProcessResult(Of TValue)(EMProcessResult.resultContinue)
        resultl.mStatus = EMSuccessFail.resultSuccess
        resultl.mInfo = pInfo
        Return resultl
    End Function

    Public Shared Function createContinueResult(ByVal pValue As TValue) As ProcessResult(Of TValue)
        Dim resultl As New ProcessResult(Of TValue)(EMProcessResult.resultContinue)
        resultl.mStatus = EMSuccessFail.resultSuccess
        resultl.mValue = pValue
        Return resultl
    End Function

    Public Shared Function createContinueResult(ByVal pStatus As EMSuccessFail, ByVal pValue As TValue) As ProcessResult(Of TValue)
        Return New ProcessResult(Of TValue)(EMProcessResult.resultContinue, pStatus, pValue)
    End Function

    Public Shared Function createContinueResult(ByVal pStatus As EMSuccessFail, ByVal pInfo As String) As ProcessResult(Of TValue)
        Return New ProcessResult(Of TValue)(EMProcessResult.resultContinue, pStatus, pInfo)
    End Function

    ''' <summary>
    ''' The non-generic result takes mResult, mStatus and mInfo; mValue is dropped.
    ''' </summary>
    Public Function toProcessResult() As ProcessResult
        Return New ProcessResult(mResult, mStatus, mInfo)
    End Function

    ''' <summary>
    ''' Drops mResult and keeps only status, info and value.
    ''' </summary>
    Public Function toSuccessFailResult() As SuccessFailResult(Of TValue)
        Return New SuccessFailResult(Of TValue)(mStatus, mInfo, mValue)
    End Function

    ''' <summary>
    ''' Concatenation treats a Nothing mInfo as empty text, so these methods work before any info is
    ''' set.
    ''' </summary>
    Public Overridable Sub appendInfo(ByVal pInfo As String)
        mInfo &= pInfo
    End Sub
    ''' <summary>
    ''' A line break is written before pInfo even when mInfo is empty, so "a" added to empty info
    ''' gives a leading CRLF; insertInfoLine likewise leaves a trailing one.
    ''' </summary>
    Public Overridable Sub appendInfoLine(ByVal pInfo As String)
        mInfo &= vbCrLf & pInfo
    End Sub
    Public Overridable Sub insertInfo(ByVal pInfo As String)
        mInfo = pInfo & mInfo
    End Sub
    Public Overridable Sub insertInfoLine(ByVal pInfo As String)
        mInfo = pInfo & vbCrLf & mInfo
    End Sub

End Class

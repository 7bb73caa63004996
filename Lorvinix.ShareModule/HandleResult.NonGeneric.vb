' Wraps an EMHandleResult code with an info string and converts it into other result kinds: a
' typed HandleResult, a SuccessFailResult or an OKCancelResult. The conversions fold handleEnd and
' handleOK into the positive outcome and handleFail and handleCancel into the negative one, and
' carry the info text across. Shared OK, fail and cancel instances are handed out for plain
' results. Each getter swaps in a fresh instance once the cached one has picked up info.
Imports Newtonsoft.Json
Imports Lorvinix.Contracts.Share
Namespace Lorvinix.ShareModule
<Serializable()>
<JsonObject(MemberSerialization.OptIn)>
Public Class HandleResult
    Inherits InfoResultBase(Of EMHandleResult, EMNextStep, Integer)


    ''' <summary>
    ''' Cached instances behind the shared properties below; they are mutable, so each getter checks
    ''' its instance before returning it.
    ''' </summary>
    Private Shared _OKResult As New HandleResult(EMHandleResult.handleOK)
    Private Shared _FailResult As New HandleResult(EMHandleResult.handleFail)
    Private Shared _CancelResult As New HandleResult(EMHandleResult.handleCancel)

    Sub New()

    End Sub
    Sub New(pResult As EMHandleResult)
        MyBase.New(pResult)
    End Sub
    Sub New(pResult As EMHandleResult, pInfo As String)
        MyBase.New(pResult, pInfo)
    End Sub
    Public Function getSelf() As HandleResult
        Return Me
    End Function

    ''' <summary>
    ''' Only the result code and info are copied; no value is passed, so the typed result's value is
    ''' not set here.
    ''' </summary>
    Public Function toHandleResult(Of TValue)() As HandleResult(Of TValue)
        Dim lResult As New HandleResult(Of TValue)(mResult)
        lResult.mInfo = mInfo
        Return lResult
    End Function
    ''' <summary>
    ''' Example: a handleCancel result with info "timeout" becomes resultFail with info "timeout";
    ''' any code outside the four listed ends as resultDoNothing.
    ''' </summary>
    Public Function toSuccessFailResult() As SuccessFailResult
        Dim lResult As New SuccessFailResult()
        Select Case mResult
            Case EMHandleResult.handleEnd, EMHandleResult.handleOK
                lResult.mResult = EMSuccessFail.resultSuccess
            Case EMHandleResult.handleFail, EMHandleResult.handleCancel
                lResult.mResult = EMSuccessFail.resultFail
            Case Else
                lResult.mResult = EMSuccessFail.resultDoNothing
        End Select
        lResult.mInfo = mInfo
        Return lResult
    End Function
    Public Function toOKCancelResult() As OKCancelResult
        Dim lResult As New OKCancelResult()
        ' Uses the same grouping as toSuccessFailResult, with resultUnknown for any result that is not
        ' listed.
        Select Case mResult
            Case EMHandleResult.handleEnd, EMHandleResult.handleOK
                lResult.mResult = EMOKCancel.resultOK
            Case EMHandleResult.handleFail, EMHandleResult.handleCancel
                lResult.mResult = EMOKCancel.resultCancel
            Case Else
                lResult.mResult = EMOKCancel.resultUnknown
        End Select
        lResult.mInfo = mInfo
        Return lResult
    End Function
    Public Shared ReadOnly Property mOKResult As HandleResult
        Get
            ' If a caller appended info to the shared instance, it is replaced, so later callers
            ' get an OK result with empty info.
            If Not String.IsNullOrEmpty(_OKResult.mInfo) Then
                _OKResult = New HandleResult(EMHandleResult.handleOK)
            End If
            Return _OKResult
        End Get
    End Property
    Public Shared ReadOnly Property mFailResult As HandleResult
        Get
            If Not String.IsNullOrEmpty(_FailResult.mInfo) Then
                _FailResult = New HandleResult(EMHandleResult.handleFail)
            End If
            Return _FailResult
        End Get
    End Property
    Public Shared ReadOnly Property mCancelResult As HandleResult
        Get
            If Not String.IsNullOrEmpty(_CancelResult.mInfo) Then
                _CancelResult = New HandleResult(EMHandleResult.handleCancel)
            End If
            Return _CancelResult
        End Get
    End Property

    ''' <summary>
    ''' pResult isn't checked, so passing handleOK also works and simply yields a new result
    ''' carrying that info.
    ''' </summary>
    Public Shared Function createNotOKResult(pResult As EMHandleResult, pInfo As String) As HandleResult
        Return New HandleResult(pResult, pInfo)
    End Function
End Class
End Namespace

' Results that tell a caller whether a multi-step process should continue, end or (in the Integer
' form) retry, paired with an EMSuccessFail status, an optional value and info text. The generic
' class also carries a progress counter: the min/max constructor sets the range, and addStep
' advances mStep and raises eArrive on reaching the maximum. The non-generic class fixes the value
' type to Integer and adds its own shared cached results, retry factories and end results that
' carry an exception. Both classes keep shared default instances that their getters recreate once
' info has been written into them. Both convert to SuccessFailResult by passing status and info
' across.
Imports Newtonsoft.Json
Imports Lorvinix.Contracts.Share

Namespace Lorvinix.ShareModule
<Serializable()>
<JsonObject(MemberSerialization.OptIn)>
Public Class NextStepResult(Of TValue)
    Inherits FunctionResultBase(Of EMEndContinue, EMSuccessFail, TValue)

    ''' <summary>
    ''' Progress range and current position used by addStep; only the min/max constructors set them.
    ''' </summary>
    <JsonProperty()>
    Public mMax, mMin, mStep As Integer




    ''' <summary>
    ''' These are kept separately for each TValue, since static fields of a generic class exist once
    ''' per type argument.
    ''' </summary>
    Private Shared _ContinueResult As New NextStepResult(Of TValue)(EMEndContinue.resultContinue, EMSuccessFail.resultSuccess)
    Private Shared _EndResult As New NextStepResult(Of TValue)(EMEndContinue.resultEnd, EMSuccessFail.resultSuccess)

    Sub New()

    End Sub
    Sub New(pResult As EMEndContinue)
        Me.New
        mResult = pResult
    End Sub
    Sub New(pResult As EMEndContinue, pStatus As EMSuccessFail)
        Me.New(pResult)
        mStatus = pStatus
    End Sub
    Sub New(pResult As EMEndContinue, pValue As TValue)
        Me.New(pResult)
        mValue = pValue
    End Sub
    Sub New(pResult As EMEndContinue, pStatus As EMSuccessFail, pInfo As String)
        Me.New(pResult)
        mStatus = pStatus
        mInfo = pInfo
    End Sub
    Sub New(pResult As EMEndContinue, pStatus As EMSuccessFail, pValue As TValue)
        Me.New(pResult, pValue)
        mStatus = pStatus
    End Sub
    Sub New(pResult As EMEndContinue, pStatus As EMSuccessFail, pValue As TValue, pInfo As String)
        Me.New(pResult, pValue)
        mStatus = pStatus
        mInfo = pInfo
    End Sub
    ''' <summary>
    ''' The string argument goes into mInfo, not mValue, and progress starts at the lower bound, so
    ''' mStep equals pMin.
    ''' </summary>
    Sub New(pResult As EMEndContinue, pValue As String, pMax As Integer, pMin As Integer)
        Me.New(pResult)
        mInfo = pValue
        mMax = pMax
        mMin = pMin
        mStep = pMin
    End Sub
    ''' <summary>
    ''' Example: with a range of 0 to 10 and mStep at 8, addStep(5) gives 13, which is clamped to
    ''' 10, and eArrive fires. Only the upper end is clamped, and once mStep is at mMax each further
    ''' call raises eArrive again. eArriveEvent is the delegate behind eArrive and is Nothing while
    ''' no handler is attached.
    ''' </summary>
    Public Sub addStep(pProgress As Integer)
        mStep += pProgress
        If mStep > mMax Then
            mStep = mMax
        End If
        If mStep = mMax AndAlso eArriveEvent IsNot Nothing Then
            RaiseEvent eArrive(Me, EventArgs.Empty)
        End If
    End Sub
    Public Shared ReadOnly Property mContinueResult As NextStepResult(Of TValue)
        Get
            ' The cached instance is replaced if a caller has written info into it, so the shared
            ' continue result is handed out with empty info.
            If Not String.IsNullOrEmpty(_ContinueResult.mInfo) Then
                _ContinueResult = New NextStepResult(Of TValue)(EMEndContinue.resultContinue, EMSuccessFail.resultSuccess)
            End If
            Return _ContinueResult
        End Get
    End Property
    Public Shared ReadOnly Property mEndResult As NextStepResult(Of TValue)
        Get
            If Not String.IsNullOrEmpty(_EndResult.mInfo) Then
                _EndResult = New NextStepResult(Of TValue)(EMEndContinue.resultEnd, EMSuccessFail.resultSuccess)
            End If
            Return _EndResult
        End Get
    End Property

    Public Shared Function createEndResult(pStatus As EMSuccessFail) As NextStepResult(Of TValue)
        Return New NextStepResult(Of TValue)(EMEndContinue.resultEnd, pStatus)
    End Function
    ''' <summary>
    ''' The status is fixed to success here; use a status overload for other outcomes.
    ''' </summary>
    Public Shared Function createEndResult(pValue As TValue) As NextStepResult(Of TValue)
        Dim lResult = New NextStepResult(Of TValue)(EMEndContinue.resultEnd)
        lResult.mStatus = EMSuccessFail.resultSuccess
        lResult.mValue = pValue
        Return lResult
    End Function
    Public Shared Function createEndResult(pStatus As EMSuccessFail, pValue As TValue) As NextStepResult(Of TValue)
        Return New NextStepResult(Of TValue)(EMEndContinue.resultEnd, pStatus, pValue)

    End Function
    Public Shared Function createEndResult(pStatus As EMSuccessFail, pInfo As String) As NextStepResult(Of TValue)
        Return New NextStepResult(Of TValue)(EMEndContinue.resultEnd, pStatus, pInfo)

    End Function
    Public Shared Function createContinueResult(pInfo As String) As NextStepResult(Of TValue)
        Dim lResult = New NextStepResult(Of TValue)(EMEndContinue.resultContinue)
        lResult.mStatus = EMSuccessFail.resultSuccess
        lResult.mInfo = pInfo
        Return lResult
    End Function
    Public Shared Function createContinueResult(pValue As TValue) As NextStepResult(Of TValue)
        Dim lResult = New NextStepResult(Of TValue)(EMEndContinue.resultContinue)
        lResult.mStatus = EMSuccessFail.resultSuccess
        lResult.mValue = pValue
        Return lResult
    End Function
    Public Shared Function createContinueResult(pStatus As EMSuccessFail, pValue As TValue) As NextStepResult(Of TValue)
        Return New NextStepResult(Of TValue)(EMEndContinue.resultContinue, pStatus, pValue)
    End Function
    Public Shared Function createContinueResult(pStatus As EMSuccessFail, pInfo As String) As NextStepResult(Of TValue)
        Return New NextStepResult(Of TValue)(EMEndContinue.resultContinue, pStatus, pInfo)
    End Function

    ''' <summary>
    ''' Keeps the result, status and info; mValue and the progress fields are dropped.
    ''' </summary>
    Public Function toProcessResult() As NextStepResult
        Return New NextStepResult(mResult, mStatus, mInfo)
    End Function
    ''' <summary>
    ''' Only the status, info and value move across; the continue/end result is not kept.
    ''' </summary>
    Public Function toSuccessFailResult() As SuccessFailResult(Of TValue)
        Return New SuccessFailResult(Of TValue)(mStatus, mInfo, mValue)
    End Function
    ''' <summary>
    ''' Unlike the InfoResultBase versions, these neither check for empty info nor return the
    ''' instance. With an empty mInfo, appendInfoLine("B") gives CRLF followed by "B", with a
    ''' leading line break.
    ''' </summary>
    Public Overridable Sub appendInfo(pInfo As String)
        mInfo &= pInfo
    End Sub
    Public Overridable Sub appendInfoLine(pInfo As String)
        mInfo = mInfo & vbCrLf & pInfo
    End Sub
    Public Overridable Sub insertInfo(pInfo As String)
        mInfo = pInfo & mInfo
    End Sub
    Public Overridable Sub insertInfoLine(pInfo As String)
        mInfo = pInfo & vbCrLf & mInfo
    End Sub
    ''' <summary>
    ''' Raised by addStep when mStep reaches mMax.
    ''' </summary>
    Public Event eArrive As EventHandler
End Class
''' <summary>
''' Integer-valued form whose shared members hide the generic ones, so NextStepResult.mEnd and the
''' factories here return the non-generic type.
''' </summary>
<Serializable()>
<JsonObject(MemberSerialization.OptIn)>
Public Class NextStepResult
    Inherits NextStepResult(Of Integer)


    Private Shared _ContinueResult As New NextStepResult(EMEndContinue.resultContinue, EMSuccessFail.resultSuccess)
    Private Shared _EndResult As New NextStepResult(EMEndContinue.resultEnd, EMSuccessFail.resultSuccess)

    ''' <summary>
    ''' Retry and resultDoNothing end defaults exist only on this class.
    ''' </summary>
    Private Shared _RetryResult As New NextStepResult(EMEndContinue.resultRetry, EMSuccessFail.resultSuccess)
    Private Shared _EndDoNothingResult As New NextStepResult(EMEndContinue.resultEnd, EMSuccessFail.resultDoNothing)
    Public Sub New()

    End Sub
    Sub New(pResult As EMEndContinue)
        MyClass.New
        mResult = pResult
    End Sub
    Sub New(pResult As EMEndContinue, pStatus As EMSuccessFail)
        MyClass.New(pResult)
        mStatus = pStatus
    End Sub
    Sub New(pResult As EMEndContinue, pInfo As String)
        MyClass.New(pResult)
        mInfo = pInfo
    End Sub
    Sub New(pResult As EMEndContinue, pStatus As EMSuccessFail, pInfo As String)
        MyClass.New(pResult, pInfo)
        mStatus = pStatus

    End Sub
    ''' <summary>
    ''' As in the generic class, progress starts at pMin; here the text goes in through the info
    ''' constructor.
    ''' </summary>
    Sub New(pResult As EMEndContinue, pInfo As String, pMax As Integer, pMin As Integer)
        MyClass.New(pResult, pInfo)
        mMax = pMax
        mMin = pMin
        mStep = pMin
    End Sub
    Public Function getSelf() As NextStepResult
        Return Me
    End Function
    ''' <summary>
    ''' mContinueResult and mContinue return the same cached instance; mEndResult and mEnd do the
    ''' same.
    ''' </summary>
    Public Shared ReadOnly Property mContinueResult As NextStepResult
        Get
            Return mContinue
        End Get
    End Property
    Public Shared ReadOnly Property mContinue As NextStepResult
        Get
            If Not String.IsNullOrEmpty(_ContinueResult.mInfo) Then
                _ContinueResult = New NextStepResult(EMEndContinue.resultContinue, EMSuccessFail.resultSuccess)
            End If
            Return _ContinueResult
        End Get
    End Property

    Public Shared ReadOnly Property mEndResult As NextStepResult
        Get
            Return mEnd
        End Get
    End Property
    Public Shared ReadOnly Property mEnd As NextStepResult
        Get
            If Not String.IsNullOrEmpty(_EndResult.mInfo) Then
                _EndResult = New NextStepResult(EMEndContinue.resultEnd, EMSuccessFail.resultSuccess)
            End If
            Return _EndResult
        End Get
    End Property

    Public Shared ReadOnly Property mRetryResult As NextStepResult
        Get
            If Not String.IsNullOrEmpty(_RetryResult.mInfo) Then
                _RetryResult = New NextStepResult(EMEndContinue.resultRetry, EMSuccessFail.resultSuccess)
            End If
            Return _RetryResult
        End Get
    End Property
    ''' <summary>
    ''' Follows the same reset rule as the other shared results, for an end result with
    ''' resultDoNothing status.
    ''' </summary>
    Public Shared ReadOnly Property mEndDoNothingResult As NextStepResult
        Get
            If Not String.IsNullOrEmpty(_EndDoNothingResult.mInfo) Then
                _EndDoNothingResult = New NextStepResult(EMEndContinue.resultEnd, EMSuccessFail.resultDoNothing)
            End If
            Return _EndDoNothingResult
        End Get
    End Property


    Public Shared Function createEndResult(pStatus As EMSuccessFail) As NextStepResult
        Return New NextStepResult(EMEndContinue.resultEnd, pStatus)
    End Function
    Public Shared Function createEndResult(pStatus As EMSuccessFail, pInfo As String) As NextStepResult
        Return New NextStepResult(EMEndContinue.resultEnd, pStatus, pInfo)
    End Function
    ''' <summary>
    ''' pException must not be Nothing, since its Message becomes the info text; the exception
    ''' itself is kept in mException.
    ''' </summary>
    Public Shared Function createEndResult(pStatus As EMSuccessFail, pException As Exception) As NextStepResult
        Dim lResult = New NextStepResult(EMEndContinue.resultEnd, pStatus, pException.Message)
        lResult.mException = pException
        Return lResult
    End Function

    ''' <summary>
    ''' Only the result and info are set, so mStatus keeps its default, unlike the generic
    ''' createContinueResult(pInfo), which sets resultSuccess.
    ''' </summary>
    Public Shared Function createContinueResult(pInfo As String) As NextStepResult
        Return New NextStepResult(EMEndContinue.resultContinue, pInfo)
    End Function
    Public Shared Function createContinueResult(pStatus As EMSuccessFail, pInfo As String) As NextStepResult
        Dim lResult = New NextStepResult(EMEndContinue.resultContinue)
        lResult.mStatus = pStatus
        lResult.mInfo = pInfo
        Return lResult
    End Function
    ''' <summary>
    ''' mStatus also stays at its default here; use the status overload to set it.
    ''' </summary>
    Public Shared Function createRetryResult(pInfo As String) As NextStepResult
        Return New NextStepResult(EMEndContinue.resultRetry, pInfo)
    End Function
    Public Shared Function createRetryResult(pStatus As EMSuccessFail, pInfo As String) As NextStepResult
        Dim lResult = New NextStepResult(EMEndContinue.resultRetry)
        lResult.mStatus = pStatus
        lResult.mInfo = pInfo
        Return lResult
    End Function
    Public Function toSuccessFailResult() As SuccessFailResult
        Return New SuccessFailResult(mStatus, mInfo)
    End Function
    ''' <summary>
    ''' pValue comes from the caller; this result's own mValue is not used.
    ''' </summary>
    Public Function toSuccessFailResult(Of TValue)(pValue As TValue) As SuccessFailResult(Of TValue)
        Return New SuccessFailResult(Of TValue)(mStatus, mInfo, pValue)
    End Function
End Class

End Namespace

' Describes a step of a long-running process: whether it continues or has ended, its success or
' failure status, a typed value, text and an optional progress range. The generic class holds the
' progress counters, addStep and its eArrive event, the factories, and conversions to
' SuccessFailResult. The non-generic subclass fixes the value type to String and adds its own
' cached instances and an exception factory. Cached continue and end instances are shared and
' rebuilt only when a caller has left text in them. Constructors chain through New(pResult), which
' sets mResult before status, value or text.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Newtonsoft.Json

<Serializable()> <JsonObject(MemberSerialization.OptIn)> _
Public Class ProcessResult(Of TValue)
    Inherits FunctionResultBase(Of EMProcessResult, EMSuccessFail, TValue)
    ''' <summary>
    ''' These are progress bounds and current position; under the OptIn JSON setting, public fields
    ''' are serialized only because they carry JsonProperty.
    ''' </summary>
    <JsonProperty()>
    Public mMax As Integer
    <JsonProperty()>
    Public mMin As Integer
    <JsonProperty()>
    Public mStep As Integer
    <JsonProperty()>
    Public mInfo As String
    ''' <summary>
    ''' Raised by addStep whenever a call leaves mStep equal to mMax, including repeat calls once
    ''' the maximum is already reached.
    ''' </summary>
    Public Event eArrive As EventHandler

    ''' <summary>
    ''' Shared per TValue, handed out by mContinueResult and mEndResult, and replaced when a caller
    ''' has left text in them.
    ''' </summary>
    Private Shared _ContinueResult As New ProcessResult(Of TValue)(EMProcessResult.resultContinue, EMSuccessFail.resultSuccess)
    Private Shared _EndResult As New ProcessResult(Of TValue)(EMProcessResult.resultEnd, EMSuccessFail.resultSuccess)

    ''' <summary>
    ''' Moves the position forward and clamps it to mMax; only the upper bound is enforced, so a
    ''' negative pProgress can move below mMin.
    ''' </summary>
    Public Sub addStep(ByVal pProgress As Integer)
        mStep += pProgress
        ' Example: with mMax 10 and mStep 8, addStep(5) gives 13, which is clamped to 10, and
        ' eArrive fires.
        If mStep > mMax Then
            mStep = mMax
        End If
        ' Because this is an equality test after clamping, addStep(0) at the maximum fires eArrive
        ' again.
        If mStep = mMax Then
            RaiseEvent eArrive(Me, EventArgs.Empty)
        End If
    End Sub

    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal pResult As EMProcessResult)
        Me.New()
        Me.mResult = pResult
    End Sub
    Public Sub New(ByVal pResult As EMProcessResult, ByVal pStatus As EMSuccessFail)
        Me.New(pResult)
        Me.mStatus = pStatus
    End Sub
    Public Sub New(ByVal pResult As EMProcessResult, ByVal pValue As TValue)
        Me.New(pResult)
        Me.mValue = pValue
    End Sub
    Public Sub New(ByVal pResult As EMProcessResult, ByVal pStatus As EMSuccessFail, ByVal pInfo As String)
        Me.New(pResult)
        Me.mStatus = pStatus
        Me.mInfo = pInfo
    End Sub
    Public Sub New(ByVal pResult As EMProcessResult, ByVal pStatus As EMSuccessFail, ByVal pValue As TValue)
        Me.New(pResult, pValue)
        Me.mStatus = pStatus
    End Sub
    Public Sub New(ByVal pResult As EMProcessResult, ByVal pStatus As EMSuccessFail, ByVal pValue As TValue, ByVal pInfo As String)
        Me.New(pResult, pValue)
        Me.mStatus = pStatus
        Me.mInfo = pInfo
    End Sub
    ''' <summary>
    ''' Despite its name, pValue goes into mInfo, not mValue; the position starts at pMin, so a
    ''' range of 0 to 100 begins at step 0.
    ''' </summary>
    Public Sub New(ByVal pResult As EMProcessResult, ByVal pValue As String, ByVal pMax As Integer, ByVal pMin As Integer)
        Me.New(pResult)
        Me.mInfo = pValue
        Me.mMax = pMax
        Me.mMin = pMin
        Me.mStep = pMin
    End Sub

    Public Shared ReadOnly Property mContinueResult As ProcessResult(Of TValue)
        Get
            ' If the shared instance is found with non-empty text, it is swapped for a fresh
            ' success instance; other fields are not checked.
            If String.IsNullOrEmpty(_ContinueResult.mInfo) = False Then
                _ContinueResult = New ProcessResult(Of TValue)(EMProcessResult.resultContinue, EMSuccessFail.resultSuccess)
            End If
            Return _ContinueResult
        End Get
    End Property
    Public Shared ReadOnly Property mEndResult As ProcessResult(Of TValue)
        Get
            If String.IsNullOrEmpty(_EndResult.mInfo) = False Then
                _EndResult = New ProcessResult(Of TValue)(EMProcessResult.resultEnd, EMSuccessFail.resultSuccess)
            End If
            Return _EndResult
        End Get
    End Property

    Public Shared Function createEndResult(ByVal pStatus As EMSuccessFail) As ProcessResult(Of TValue)
        Return New ProcessResult(Of TValue)(EMProcessResult.resultEnd, pStatus)
    End Function

    Public Shared Function createEndResult(ByVal pValue As TValue) As ProcessResult(Of TValue)
        ' Status is forced to success here; use the two-argument overload to carry a value with
        ' another status.
        Return New ProcessResult(Of TValue)(EMProcessResult.resultEnd) With {.mStatus = EMSuccessFail.resultSuccess, .mValue = pValue}
    End Function
    Public Shared Function createEndResult(ByVal pStatus As EMSuccessFail, ByVal pValue As TValue) As ProcessResult(Of TValue)
        Return New ProcessResult(Of TValue)(EMProcessResult.resultEnd, pStatus, pValue)
    End Function
    Public Shared Function createEndResult(ByVal pStatus As EMSuccessFail, ByVal pInfo As String) As ProcessResult(Of TValue)
        Return New ProcessResult(Of TValue)(EMProcessResult.resultEnd, pStatus, pInfo)
    End Function

    ''' <summary>
    ''' Both single-argument continue factories mark the result as a success; an info-only result
    ''' leaves mValue at its default.
    ''' </summary>
    Public Shared Function createContinueResult(ByVal pInfo As String) As ProcessResult(Of TValue)
        Dim lReslt As New ProcessResult(Of TValue)(EMProcessResult.resultContinue) With {.mStatus = EMSuccessFail.resultSuccess, .mInfo = pInfo}
        Return lReslt
    End Function

    Public Shared Function createContinueResult(ByVal pValue As TValue) As ProcessResult(Of TValue)
        Dim lReslt As New ProcessResult(Of TValue)(EMProcessResult.resultContinue) With {.mStatus = EMSuccessFail.resultSuccess, .mValue = pValue}
        Return lReslt
    End Function
    Public Shared Function createContinueResult(ByVal pStatus As EMSuccessFail, ByVal pValue As TValue) As ProcessResult(Of TValue)
        Return New ProcessResult(Of TValue)(EMProcessResult.resultContinue, pStatus, pValue)
    End Function
    Public Shared Function createContinueResult(ByVal pStatus As EMSuccessFail, ByVal pInfo As String) As ProcessResult(Of TValue)
        Return New ProcessResult(Of TValue)(EMProcessResult.resultContinue, pStatus, pInfo)
    End Function

    ''' <summary>
    ''' Drops mValue and the progress fields mMax, mMin and mStep; only outcome, status and text
    ''' reach the non-generic result.
    ''' </summary>
    Public Function toProcessResult() As ProcessResult
        Return New ProcessResult(Me.mResult, Me.mStatus, Me.mInfo)
    End Function

    ''' <summary>
    ''' The process status becomes the success/fail outcome, and whether the process continues or
    ''' has ended is lost.
    ''' </summary>
    Public Function toSuccessFailResult() As SuccessFailResult(Of TValue)
        Return New SuccessFailResult(Of TValue)(Me.mStatus, Me.mInfo, Me.mValue)
    End Function

    ''' <summary>
    ''' VB's &amp; treats a Nothing mInfo as an empty string, so appending to a blank result gives
    ''' just pInfo.
    ''' </summary>
    Public Overridable Sub appendInfo(ByVal pInfo As String)
        Me.mInfo = Me.mInfo & pInfo
    End Sub
    Public Overridable Sub appendInfoLine(ByVal pInfo As String)
        ' Example: mInfo "A" and pInfo "B" give "A", CR LF, "B"; on empty text the result starts
        ' with a line break.
        Me.mInfo = Me.mInfo & vbCrLf & pInfo
    End Sub
    Public Overridable Sub insertInfo(ByVal pInfo As String)
        Me.mInfo = pInfo & Me.mInfo
    End Sub
    Public Overridable Sub insertInfoLine(ByVal pInfo As String)
        ' Mirrors appendInfoLine with the new text first, so repeated calls list the newest entry
        ' at the top.
        Me.mInfo = pInfo & vbCrLf & Me.mInfo
    End Sub
End Class

''' <summary>
''' Non-generic variant whose value type is String; its shared properties and factories hide those
''' of the generic base, so ProcessResult.mEndResult returns an instance of this class.
''' </summary>
<Serializable()> <JsonObject(MemberSerialization.OptIn)> _
Public Class ProcessResult
    Inherits ProcessResult(Of String)

    Private Shared _ContinueResult As New ProcessResult(EMProcessResult.resultContinue, EMSuccessFail.resultSuccess)
    Private Shared _EndResult As New ProcessResult(EMProcessResult.resultEnd, EMSuccessFail.resultSuccess)
    ''' <summary>
    ''' An extra cached end instance with status resultDoNothing, offered only by this non-generic
    ''' class.
    ''' </summary>
    Private Shared _EndDoNothingResult As New ProcessResult(EMProcessResult.resultEnd, EMSuccessFail.resultDoNothing)

    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal pResult As EMProcessResult)
        Me.New()
        Me.mResult = pResult
    End Sub
    Public Sub New(ByVal pResult As EMProcessResult, ByVal pStatus As EMSuccessFail)
        Me.New(pResult)
        Me.mStatus = pStatus
    End Sub
    ''' <summary>
    ''' Here the String argument is text and goes to mInfo; the inherited mValue stays at its
    ''' default.
    ''' </summary>
    Public Sub New(ByVal pResult As EMProcessResult, ByVal pInfo As String)
        Me.New(pResult)
        Me.mInfo = pInfo
    End Sub
    Public Sub New(ByVal pResult As EMProcessResult, ByVal pStatus As EMSuccessFail, ByVal pInfo As String)
        Me.New(pResult, pInfo)
        Me.mStatus = pStatus
    End Sub
    ''' <summary>
    ''' Sets up progress the same way as the generic class, so the position starts at pMin.
    ''' </summary>
    Public Sub New(ByVal pResult As EMProcessResult, ByVal pInfo As String, ByVal pMax As Integer, ByVal pMin As Integer)
        Me.New(pResult, pInfo)
        Me.mMax = pMax
        Me.mMin = pMin
        Me.mStep = pMin
    End Sub

    Public Function getSelf() As ProcessResult
        Return Me
    End Function

    Public Shared ReadOnly Property mContinueResult As ProcessResult
        Get
            If String.IsNullOrEmpty(_ContinueResult.mInfo) = False Then
                _ContinueResult = New ProcessResult(EMProcessResult.resultContinue, EMSuccessFail.resultSuccess)
            End If
            Return _ContinueResult
        End Get
    End Property
    Public Shared ReadOnly Property mEndResult As ProcessResult
        Get
            If String.IsNullOrEmpty(_EndResult.mInfo) = False Then
                _EndResult = New ProcessResult(EMProcessResult.resultEnd, EMSuccessFail.resultSuccess)
            End If
            Return _EndResult
        End Get
    End Property
    Public Shared ReadOnly Property mEndDoNothingResult As ProcessResult
        Get
            If String.IsNullOrEmpty(_EndDoNothingResult.mInfo) = False Then
                _EndDoNothingResult = New ProcessResult(EMProcessResult.resultEnd, EMSuccessFail.resultDoNothing)
            End If
            Return _EndDoNothingResult
        End Get
    End Property

    Public Shared Function createEndResult(ByVal pStatus As EMSuccessFail) As ProcessResult
        Return New ProcessResult(EMProcessResult.resultEnd, pStatus)
    End Function
    Public Shared Function createEndResult(ByVal pStatus As EMSuccessFail, ByVal pInfo As String) As ProcessResult
        Return New ProcessResult(EMProcessResult.resultEnd, pStatus, pInfo)
    End Function
    ''' <summary>
    ''' Reads pException.Message directly, so pException must not be Nothing; the exception object
    ''' is kept in mException.
    ''' </summary>
    Public Shared Function createEndResult(ByVal pStatus As EMSuccessFail, ByVal pException As Exception) As ProcessResult
        Return New ProcessResult(EMProcessResult.resultEnd, pStatus, pException.Message) With {.mException = pException}
    End Function

    Public Shared Function createContinueResult(ByVal pInfo As String) As ProcessResult
        Return New ProcessResult(EMProcessResult.resultContinue, pInfo)
    End Function
    Public Shared Function createContinueResult(ByVal pStatus As EMSuccessFail, ByVal pInfo As String) As ProcessResult
        ' Sets status and text through an initializer rather than the three-argument constructor;
        ' the same fields end up set.
        Return New ProcessResult(EMProcessResult.resultContinue) With {.mStatus = pStatus, .mInfo = pInfo}
    End Function

    Public Function toSuccessFailResult() As SuccessFailResult
        Return New SuccessFailResult(Me.mStatus, Me.mInfo)
    End Function
    ''' <summary>
    ''' This method's own TValue is separate from the String value type of this class; pValue
    ''' becomes the new value, and this result's mValue is not copied.
    ''' </summary>
    Public Function toSuccessFailResult(Of TValue)(ByVal pValue As TValue) As SuccessFailResult(Of TValue)
        Return New SuccessFailResult(Of TValue)(Me.mStatus, Me.mInfo, pValue)
    End Function
End Class

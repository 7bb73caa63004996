Imports Lorvinix.Contracts.Share

' Members that the callers of Lorvinix.ShareModule (and of ShareModuleV103/V200/V201, now pointed at
' it) call and Lorvinix.ShareModule lacks. Most are other names of members that are here; createResultByException
' gives back the result behind an exception.
Namespace Lorvinix.ShareModule

Partial Public MustInherit Class FunctionResultBase(Of TResult, TStatus, TValue)
    Public Function isSuccess() As Boolean
        Return isTrue()
    End Function
    Public Function isOK() As Boolean
        Return isTrue()
    End Function
    Public Function isYes() As Boolean
        Return isTrue()
    End Function
    Public Function isCancel() As Boolean
        Return isFalse()
    End Function
    Public Function isNo() As Boolean
        Return isFalse()
    End Function
    Public Function isCancelOrUnknown() As Boolean
        Return isFalseOrNothing()
    End Function
    Public Function isNoOrUnknown() As Boolean
        Return isFalseOrNothing()
    End Function

    ''' <summary>
    ''' The result behind pException. A FunctionResultException (from throwIfFalse and its kin)
    ''' gives back the result it carries when that is a TTarget and no text was added, else a new
    ''' TTarget with the carried result's true/false/nothing and exception; any other exception gives
    ''' a false TTarget that holds it. The info is the exception's message, behind pInfo and a colon
    ''' when pInfo is given.
    ''' </summary>
    Protected Shared Function resultByException(Of TTarget As {IFunctionResult, New})(pInfo As String, pException As Exception) As TTarget
        Dim lThrown = TryCast(pException, FunctionResultException)
        If lThrown IsNot Nothing AndAlso lThrown.mInfo Is Nothing AndAlso pInfo Is Nothing AndAlso TypeOf lThrown.mResult Is TTarget Then
            Return DirectCast(lThrown.mResult, TTarget)
        End If

        Dim lResult As New TTarget
        Dim lInfo As String = If(lThrown IsNot Nothing AndAlso lThrown.mInfo Is Nothing, lThrown.mResult.mInfo, pException.Message)
        lResult.mResult = If(lThrown Is Nothing, cFalse, lThrown.mResult.mResult)
        lResult.mException = If(lThrown Is Nothing, pException, lThrown.mResult.mException)
        lResult.mInfo = If(pInfo Is Nothing, lInfo, pInfo & ":" & lInfo)
        Return lResult
    End Function
End Class

Partial Public Class SuccessFailResult
    Public Shared Function createResultByException(pException As Exception) As SuccessFailResult
        Return resultByException(Of SuccessFailResult)(Nothing, pException)
    End Function
    Public Shared Function createResultByException(pInfo As String, pException As Exception) As SuccessFailResult
        Return resultByException(Of SuccessFailResult)(pInfo, pException)
    End Function
    Public Function toISuccessFailResultT(Of TValue)() As ISuccessFailResult(Of TValue)
        Return convertTo(Of SuccessFailResult(Of TValue))()
    End Function
    Public Shared Function createExceptionFail(pException As Exception) As SuccessFailResult
        Return createExceptionFail(Nothing, pException)
    End Function
    ' pCode marks the place that failed (kept as the extend "code"), pCaller names the method.
    Public Shared Function createExceptionFail(pCode As String, pCaller As String, pException As Exception) As SuccessFailResult
        Dim lResult As SuccessFailResult = createExceptionFail(pCaller, pException)
        lResult.addExtend("code", pCode)
        Return lResult
    End Function
    Public Shared Function createDoNothing() As SuccessFailResult
        Return New SuccessFailResult(EMSuccessFail.resultDoNothing)
    End Function
    Public Shared Function createSuccess(Of T)(pValue As T) As SuccessFailResult(Of T)
        Return SuccessFailResult(Of T).createSuccess(pValue)
    End Function
    ' pCode marks the place (kept as the extend "code").
    Public Shared Function createFail(pInfo As String, pCode As String) As SuccessFailResult
        Dim lResult As SuccessFailResult = createFail(pInfo)
        lResult.addExtend("code", pCode)
        Return lResult
    End Function
    Public Sub addTrueOrNothingSubItem(pResult As SuccessFailResult)
        If pResult IsNot Nothing AndAlso pResult.isTrueOrNothing() Then addSubItem(pResult)
    End Sub
    ' setSuccess as a caller returns it: sets success (and the info when given), gives this result.
    Public Shadows Function setSuccess(Optional pInfo As String = Nothing) As SuccessFailResult
        MyBase.setSuccess(pInfo)
        Return Me
    End Function
End Class

Partial Public Class SuccessFailResult(Of TValue)
    Public Shared Function createResultByException(pException As Exception) As SuccessFailResult(Of TValue)
        Return resultByException(Of SuccessFailResult(Of TValue))(Nothing, pException)
    End Function
    Public Shared Function createResultByException(pInfo As String, pException As Exception) As SuccessFailResult(Of TValue)
        Return resultByException(Of SuccessFailResult(Of TValue))(pInfo, pException)
    End Function
    Public Overloads Shared Function createExceptionFail(pException As Exception) As SuccessFailResult(Of TValue)
        Return createFailResult(pException)
    End Function
    Public Overloads Shared Function createExceptionFail(pCode As String, pCaller As String, pException As Exception) As SuccessFailResult(Of TValue)
        Dim lResult As SuccessFailResult(Of TValue) = createExceptionFail(pCaller, pException)
        lResult.addExtend("code", pCode)
        Return lResult
    End Function
    Public Function toProcessEndResult() As NextStepResult
        Return toNextStepEndResult()
    End Function
End Class

Partial Public Class YesNoResult
    Public Shared Function createResultByException(pException As Exception) As YesNoResult
        Return resultByException(Of YesNoResult)(Nothing, pException)
    End Function
    Public Overloads Shared Function createYes() As YesNoResult
        Return New YesNoResult(EMYesNo.resultYes)
    End Function
    Public Shared Function createNoResult(pInfo As String) As YesNoResult
        Return createNo(pInfo)
    End Function
    Public Shared Function createExceptionUnknown(pInfo As String, pException As Exception) As YesNoResult
        Return createUnknown(pInfo, pException)
    End Function
    Public Shadows Function throwIfNoOrUnknown() As YesNoResult
        Return throwIfFalseOrNothing()
    End Function
    Public Overloads Shared Function createNo() As YesNoResult
        Return New YesNoResult(EMYesNo.resultNo)
    End Function
    ' pCode marks the place (kept as the extend "code").
    Public Overloads Shared Function createUnknown(pInfo As String, pCode As String) As YesNoResult
        Dim lResult As YesNoResult = createUnknown(pInfo)
        lResult.addExtend("code", pCode)
        Return lResult
    End Function
    ' Stamps mTime with the present time and gives this result.
    Public Function setTimeNow() As YesNoResult
        mTime = DateTime.Now
        Return Me
    End Function
End Class

Partial Public Class YesNoResult(Of TValue)
    Public Function throwIfNoOrUnknown() As YesNoResult(Of TValue)
        Return throwIfFalseOrNothing()
    End Function
    Public Shared Function createUnknown() As YesNoResult(Of TValue)
        Return createUnknown(CStr(Nothing))
    End Function
    ' Appends pInfo to mInfo, with a comma between when mInfo holds text already.
    Public Sub appendInfoAutoSeparation(pInfo As String)
        If String.IsNullOrEmpty(mInfo) Then mInfo = pInfo Else mInfo = mInfo & "," & pInfo
    End Sub
End Class

Partial Public Class OKCancelResult
    Public Shared Function createResultByException(pException As Exception) As OKCancelResult
        Return resultByException(Of OKCancelResult)(Nothing, pException)
    End Function
    Public Shared Function createCancelResult(pInfo As String) As OKCancelResult
        Return createCancel(pInfo)
    End Function
    Public Sub setOK()
        mResult = EMOKCancel.resultOK
    End Sub
    Public Shared Function createUnknow() As OKCancelResult
        Return New OKCancelResult(EMOKCancel.resultUnknown)
    End Function
    Public Shared ReadOnly Property mUnknown As OKCancelResult
        Get
            Return mLater
        End Get
    End Property
    Public Shared ReadOnly Property mUnknow As OKCancelResult
        Get
            Return mLater
        End Get
    End Property
    Public Shadows Function throwIfCancel() As OKCancelResult
        Return throwIfFalse()
    End Function
    Public Shadows Function throwIfCancelOrUnknown() As OKCancelResult
        Return throwIfFalseOrNothing()
    End Function
End Class

Partial Public Class OKCancelResult(Of TValue)
    Public Shared Function createOKResult(pValue As TValue) As OKCancelResult(Of TValue)
        Return createOK(pValue)
    End Function
    Public Shared Function createExceptionUnknown(pException As Exception) As OKCancelResult(Of TValue)
        Return New OKCancelResult(Of TValue)(EMOKCancel.resultUnknown, pException.Message) With {.mException = pException}
    End Function
    Public Function throwIfCancel() As OKCancelResult(Of TValue)
        Return throwIfFalse()
    End Function
    Public Function throwIfCancelOrUnknown() As OKCancelResult(Of TValue)
        Return throwIfFalseOrNothing()
    End Function
End Class

End Namespace

' Represents the outcome of an operation as success, fail or do-nothing, together with an info
' message, an optional value, an exception and a next-step status, and lets callers chain steps on
' that outcome. The chaining helpers read the previous result and run either a success handler or
' a fail handler. Any other outcome, or a missing handler, hands the previous result back
' unchanged. Conversion methods map the outcome onto yes/no, OK/cancel, process and handle
' results, each with a fixed three-way mapping. A non-generic subclass fixed to an Integer payload
' shadows the shared members so they return the non-generic type.
Imports Newtonsoft.Json
''' <summary>
''' With MemberSerialization.OptIn, Json.NET writes only members marked JsonProperty. This class
''' declares no such member itself, so any JSON content comes from members marked in InfoResultBase.
''' </summary>
<Serializable()>
<JsonObject(MemberSerialization.OptIn)>
Public Class SuccessFailResult(Of TValue)
    Inherits InfoResultBase(Of EMSuccessFail, EMNextStep, TValue)

#Region "Public Shared Constants/Variables"

    ''' <summary>
    ''' Shared fields of a generic class exist once per closed type, so SuccessFailResult(Of String)
    ''' and SuccessFailResult(Of Integer) each keep their own three cached instances. All three
    ''' start with empty info and are handed out by the mSuccessResult, mFailResult and
    ''' mDoNothingResult properties.
    ''' </summary>
    Private Shared _SuccessResult As SuccessFailResult(Of TValue) = New SuccessFailResult(Of TValue)(EMSuccessFail.resultSuccess, String.Empty)
    Private Shared _FailResult As SuccessFailResult(Of TValue) = New SuccessFailResult(Of TValue)(EMSuccessFail.resultFail, String.Empty)
    Private Shared _DoNothingResult As SuccessFailResult(Of TValue) = New SuccessFailResult(Of TValue)(EMSuccessFail.resultDoNothing, String.Empty)

#End Region

#Region "Constructors"

    Public Sub New()

        MyBase.New()

    End Sub

    Public Sub New(ByVal pResult As EMSuccessFail)

        MyBase.New(pResult)

    End Sub

    Public Sub New(ByVal pResult As EMSuccessFail, ByVal pInfo As String)

        MyBase.New(pResult, pInfo)

    End Sub

    Public Sub New(ByVal pResult As EMSuccessFail, ByVal pValue As TValue)

        MyBase.New(pResult, pValue)

    End Sub

    ''' <summary>
    ''' Info goes through the base constructor and the value is assigned afterwards, so both end up
    ''' set on the new object.
    ''' </summary>
    Public Sub New(ByVal pResult As EMSuccessFail, ByVal pInfo As String, ByVal pValue As TValue)

        MyBase.New(pResult, pInfo)

        mValue = pValue

    End Sub

    ''' <summary>
    ''' Info is left at whatever the one-argument base constructor gives. This overload is the one
    ''' that sets the next-step status together with the value.
    ''' </summary>
    Public Sub New(ByVal pResult As EMSuccessFail, ByVal pStatus As EMNextStep, ByVal pValue As TValue)

        MyBase.New(pResult)

        mStatus = pStatus

        mValue = pValue

    End Sub

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Returns the same instance typed as this class, so a call chain can end with a typed
    ''' reference to the object it built.
    ''' </summary>
    Public Function getSelf() As SuccessFailResult(Of TValue)

        Return Me

    End Function

    ''' <summary>
    ''' A success result returns whatever pSuccessHandler produces, and a fail result returns
    ''' whatever pFailHandler produces. For example, passing mFailResult with a fail handler of
    ''' Nothing returns mFailResult itself. pPrevResult must not be Nothing, because mResult is read
    ''' before anything else.
    ''' </summary>
    Public Shared Function FuncThenFunc(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Func(Of SuccessFailResult(Of TValue)), ByVal pFailHandler As Func(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)

        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then

            If pSuccessHandler IsNot Nothing Then

                Return pSuccessHandler.Invoke

            End If

        ElseIf pPrevResult.mResult = EMSuccessFail.resultFail Then

            If pFailHandler IsNot Nothing Then

                Return pFailHandler.Invoke

            End If

        End If

        ' Reached for resultDoNothing or any outcome other than success and fail, or when the
        ' matching handler is Nothing, so the previous result passes through the chain.
        Return pPrevResult

    End Function

    ''' <summary>
    ''' Only a success result runs the handler. A fail or do-nothing result comes back as
    ''' pPrevResult itself.
    ''' </summary>
    Public Shared Function FuncThenSuccessFunc(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Func(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)

        Return FuncThenFunc(pPrevResult, pSuccessHandler, Nothing)

    End Function

    ''' <summary>
    ''' Branches the same way as FuncThenFunc, except for a failure with no fail handler. In that
    ''' case the result's info is shown in a message box titled with the application title, and
    ''' pPrevResult is then returned.
    ''' </summary>
    Public Shared Function FuncThenFuncWithMsgBox(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Func(Of SuccessFailResult(Of TValue)), ByVal pFailHandler As Func(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)

        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then

            If pSuccessHandler IsNot Nothing Then

                Return pSuccessHandler.Invoke

            End If

        ElseIf pPrevResult.mResult = EMSuccessFail.resultFail Then

            If pFailHandler IsNot Nothing Then

                Return pFailHandler.Invoke

            Else

                ' MsgBox blocks until the user closes the box, and the flag is set only
                ' afterwards. If the same failed object is later passed through another call of
                ' this kind, the box is skipped, so the message shows at most once per object.
                If pPrevResult.mMsgShowed = False Then
                    MsgBox(pPrevResult.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    pPrevResult.mMsgShowed = True
                End If

            End If

        End If

        Return pPrevResult

    End Function

    ''' <summary>
    ''' Nothing fills the fail slot, so a failure passes through with no action and pPrevResult is
    ''' returned.
    ''' </summary>
    Public Shared Function FuncThenAct(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Action) As SuccessFailResult(Of TValue)

        Return FuncThenAct(pPrevResult, pSuccessHandler, Nothing)

    End Function

    ''' <summary>
    ''' The same shortcut for a success action that receives the result object itself.
    ''' </summary>
    Public Shared Function FuncThenAct(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Action(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)

        Return FuncThenAct(pPrevResult, pSuccessHandler, Nothing)

    End Function

    ''' <summary>
    ''' Runs the action that matches the outcome only for its side effects. The return value is
    ''' pPrevResult whatever the action does, so the action can change the chain only by changing
    ''' state the result object shares.
    ''' </summary>
    Public Shared Function FuncThenAct(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Action, ByVal pFailHandler As Action) As SuccessFailResult(Of TValue)

        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then

            If pSuccessHandler IsNot Nothing Then

                pSuccessHandler.Invoke()

            End If

        ElseIf pPrevResult.mResult = EMSuccessFail.resultFail Then

            If pFailHandler IsNot Nothing Then

                pFailHandler.Invoke()

            End If

        End If

        Return pPrevResult

    End Function

    ''' <summary>
    ''' Passes pPrevResult to the action, so a handler can read or change its info, value or
    ''' exception before the same object is returned.
    ''' </summary>
    Public Shared Function FuncThenAct(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Action(Of SuccessFailResult(Of TValue)), ByVal pFailHandler As Action(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)

        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then

            If pSuccessHandler IsNot Nothing Then

                pSuccessHandler.Invoke(pPrevResult)

            End If

        ElseIf pPrevResult.mResult = EMSuccessFail.resultFail Then

            If pFailHandler IsNot Nothing Then

                pFailHandler.Invoke(pPrevResult)

            End If

        End If

        Return pPrevResult

    End Function

    ''' <summary>
    ''' pValue1 reaches the success handler as an argument instead of through a closure. The fail
    ''' handler takes no argument and never sees pValue1.
    ''' </summary>
    Public Shared Function FuncThenFunc(Of T1)(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Func(Of T1, SuccessFailResult(Of TValue)), ByVal pFailHandler As Func(Of SuccessFailResult(Of TValue)), ByVal pValue1 As T1) As SuccessFailResult(Of TValue)

        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then

            If pSuccessHandler IsNot Nothing Then

                Return pSuccessHandler.Invoke(pValue1)

            End If

        ElseIf pPrevResult.mResult = EMSuccessFail.resultFail Then

            If pFailHandler IsNot Nothing Then

                Return pFailHandler.Invoke

            End If

        End If

        Return pPrevResult

    End Function

    ''' <summary>
    ''' Success-only form: a failure with no handler returns pPrevResult unchanged.
    ''' </summary>
    Public Shared Function FuncThenFunc(Of T1)(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Func(Of T1, SuccessFailResult(Of TValue)), ByVal pValue1 As T1) As SuccessFailResult(Of TValue)

        Return FuncThenFunc(pPrevResult, pSuccessHandler, Nothing, pValue1)

    End Function

    ''' <summary>
    ''' Branches like FuncThenFunc(Of T1), and a failure with no fail handler falls back to the
    ''' once-per-object message box of FuncThenFuncWithMsgBox.
    ''' </summary>
    Public Shared Function FuncThenFuncWithValueAndMsgBox(Of T1)(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Func(Of T1, SuccessFailResult(Of TValue)), ByVal pFailHandler As Func(Of SuccessFailResult(Of TValue)), ByVal pValue1 As T1) As SuccessFailResult(Of TValue)

        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then

            If pSuccessHandler IsNot Nothing Then

                Return pSuccessHandler.Invoke(pValue1)

            End If

        ElseIf pPrevResult.mResult = EMSuccessFail.resultFail Then

            If pFailHandler IsNot Nothing Then

                Return pFailHandler.Invoke

            Else

                ' Same rule as FuncThenFuncWithMsgBox: the message shows only if this object has
                ' not shown it before, and the object is then marked.
                If pPrevResult.mMsgShowed = False Then
                    MsgBox(pPrevResult.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    pPrevResult.mMsgShowed = True
                End If

            End If

        End If

        Return pPrevResult

    End Function

    '--FuncThenActWithValue
    Public Shared Function FuncThenActWithValue(Of T1)(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Action(Of T1), ByVal pFailHandler As Action, ByVal pValue1 As T1) As SuccessFailResult(Of TValue)

        ' On success pSuccessHandler gets pValue1, and on failure pFailHandler runs with no
        ' argument. The result passed in is returned in every case.
        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then

            If pSuccessHandler IsNot Nothing Then

                pSuccessHandler.Invoke(pValue1)

            End If

        ElseIf pPrevResult.mResult = EMSuccessFail.resultFail Then

            If pFailHandler IsNot Nothing Then

                pFailHandler.Invoke()

            End If

        End If

        Return pPrevResult

    End Function

#End Region

#Region "Public Shared Properties"

    ''' <summary>
    ''' Result objects are mutable, so a caller may have written info into the shared success
    ''' instance. When mInfo is non-empty, the getter replaces the cached object with a fresh empty
    ''' one before returning it. Only mInfo is checked; a changed mValue, mException or mStatus
    ''' stays on the cached object.
    ''' </summary>
    Public Shared ReadOnly Property mSuccessResult() As SuccessFailResult(Of TValue)
        Get
            ' For example, after a caller sets mSuccessResult.mInfo = "saved", the next read sees
            ' "saved" and returns a new empty success object. Holders of the old object keep
            ' "saved".
            If Not String.IsNullOrEmpty(_SuccessResult.mInfo) Then

                _SuccessResult = New SuccessFailResult(Of TValue)(EMSuccessFail.resultSuccess, String.Empty)

            End If

            Return _SuccessResult

        End Get
    End Property

    ''' <summary>
    ''' Same refresh rule as mSuccessResult, applied to the shared fail instance.
    ''' </summary>
    Public Shared ReadOnly Property mFailResult() As SuccessFailResult(Of TValue)
        Get
            If Not String.IsNullOrEmpty(_FailResult.mInfo) Then

                _FailResult = New SuccessFailResult(Of TValue)(EMSuccessFail.resultFail, String.Empty)

            End If

            Return _FailResult

        End Get
    End Property

    ''' <summary>
    ''' Same refresh rule, applied to the shared do-nothing instance.
    ''' </summary>
    Public Shared ReadOnly Property mDoNothingResult() As SuccessFailResult(Of TValue)
        Get
            If Not String.IsNullOrEmpty(_DoNothingResult.mInfo) Then

                _DoNothingResult = New SuccessFailResult(Of TValue)(EMSuccessFail.resultDoNothing, String.Empty)

            End If

            Return _DoNothingResult

        End Get
    End Property

#End Region

#Region "Public Shared Methods"

    ''' <summary>
    ''' Builds a new object on each call, so the info can be set without touching the shared
    ''' do-nothing instance.
    ''' </summary>
    Public Shared Function createDoNothingResult(ByVal pInfo As String) As SuccessFailResult(Of TValue)

        Return New SuccessFailResult(Of TValue)(EMSuccessFail.resultDoNothing, pInfo)

    End Function

    ''' <summary>
    ''' Do-nothing result carrying a value. Its info is whatever the base value constructor gives.
    ''' </summary>
    Public Shared Function createDoNothingResult(ByVal pValue As TValue) As SuccessFailResult(Of TValue)

        Return New SuccessFailResult(Of TValue)(EMSuccessFail.resultDoNothing, pValue)

    End Function

    ''' <summary>
    ''' New fail object with the given info and no exception.
    ''' </summary>
    Public Shared Function createFailResult(ByVal pInfo As String) As SuccessFailResult(Of TValue)

        Return New SuccessFailResult(Of TValue)(EMSuccessFail.resultFail, pInfo)

    End Function

    ''' <summary>
    ''' The exception's message becomes the info and the exception is kept. A Nothing exception
    ''' returns the shared mFailResult with empty info instead of a new object.
    ''' </summary>
    Public Shared Function createFailResult(ByVal pException As Exception) As SuccessFailResult(Of TValue)

        If pException IsNot Nothing Then

            Return New SuccessFailResult(Of TValue)(EMSuccessFail.resultFail, pException.Message) With {.mException = pException}

        Else

            Return mFailResult

        End If

    End Function

    ''' <summary>
    ''' Joins pInfo and the message with a space: "Load failed" and "File not found" give "Load
    ''' failed File not found". With a Nothing exception, pInfo is not used and the shared
    ''' empty-info fail result is returned.
    ''' </summary>
    Public Shared Function createFailResult(ByVal pInfo As String, ByVal pException As Exception) As SuccessFailResult(Of TValue)

        If pException IsNot Nothing Then
            Return New SuccessFailResult(Of TValue)(EMSuccessFail.resultFail, pInfo & " " & pException.Message) With {.mException = pException}
        Else
            Return mFailResult
        End If

    End Function

    ''' <summary>
    ''' Joins pInfo and the message with a colon and no space: "Load failed" and "File not found"
    ''' give "Load failed:File not found". With a Nothing exception it still returns a new fail
    ''' result whose info is pInfo.
    ''' </summary>
    Public Shared Function createFailResultAutoConcat(ByVal pInfo As String, ByVal pException As Exception) As SuccessFailResult(Of TValue)

        If pException IsNot Nothing Then
            Return New SuccessFailResult(Of TValue)(EMSuccessFail.resultFail, pInfo & ":" & pException.Message) With {.mException = pException}
        Else
            Return createFailResult(pInfo)
        End If

    End Function

    ''' <summary>
    ''' New success object holding pValue. Its info is whatever the base value constructor gives.
    ''' </summary>
    Public Shared Function createSuccessResult(ByVal pValue As TValue) As SuccessFailResult(Of TValue)

        Return New SuccessFailResult(Of TValue)(EMSuccessFail.resultSuccess, pValue)

    End Function

#End Region

#Region "To SuccessFailResult"

    ''' <summary>
    ''' Copies outcome, info, status and exception into the non-generic class and drops the value.
    ''' mMsgShowed is not copied, so the copy can show its message again.
    ''' </summary>
    Public Function toSuccessFailResult() As SuccessFailResult

        Dim ResultTmp As SuccessFailResult = New SuccessFailResult(mResult, mInfo) With {.mStatus = mStatus, .mException = mException}

        Return ResultTmp

    End Function

    ''' <summary>
    ''' Re-types the result for another payload type. Outcome, info, status and exception are kept,
    ''' and pValue becomes the new value.
    ''' </summary>
    Public Function toSuccessFailResult(Of TValue2)(ByVal pValue As TValue2) As SuccessFailResult(Of TValue2)

        Return New SuccessFailResult(Of TValue2)(mResult, mInfo, pValue) With {.mStatus = mStatus, .mException = mException}

    End Function

    ''' <summary>
    ''' Same as the overload above, but the new value is the default of TValue2: 0 for Integer and
    ''' Nothing for reference types.
    ''' </summary>
    Public Function toSuccessFailResult(Of TValue2)() As SuccessFailResult(Of TValue2)

        Return New SuccessFailResult(Of TValue2)(mResult, mInfo, Nothing) With {.mStatus = mStatus, .mException = mException}

    End Function

#End Region

#Region "ToYesNoResult"

    ''' <summary>
    ''' Success becomes Yes, fail becomes No, and any other outcome, such as resultDoNothing,
    ''' becomes Unknown. Info, status and exception are copied; the value is not.
    ''' </summary>
    Public Function toYesNoResult() As YesNoResult

        Dim ResultTmp As New YesNoResult

        Select Case mResult

            Case EMSuccessFail.resultSuccess

                ResultTmp.mResult = EMYesNo.resultYes

            Case EMSuccessFail.resultFail

                ResultTmp.mResult = EMYesNo.resultNo

            Case Else

                ResultTmp.mResult = EMYesNo.resultUnknown

        End Select

        ResultTmp.mInfo = mInfo
        ResultTmp.mStatus = mStatus
        ResultTmp.mException = mException

        Return ResultTmp.getSelf

    End Function

    ''' <summary>
    ''' Same mapping as toYesNoResult, but the value is carried over as well.
    ''' </summary>
    Public Function toYesNoResultWithValue() As YesNoResult(Of TValue)

        Dim ResultTmp As New YesNoResult(Of TValue)

        Select Case mResult

            Case EMSuccessFail.resultSuccess

                ResultTmp.mResult = EMYesNo.resultYes

            Case EMSuccessFail.resultFail

                ResultTmp.mResult = EMYesNo.resultNo

            Case Else

                ResultTmp.mResult = EMYesNo.resultUnknown

        End Select

        ResultTmp.mInfo = mInfo
        ResultTmp.mStatus = mStatus
        ResultTmp.mValue = mValue
        ResultTmp.mException = mException

        Return ResultTmp.getSelf

    End Function

#End Region

#Region "To OKCancel"

    ''' <summary>
    ''' Success becomes OK, fail becomes Cancel, and any other outcome becomes Later. Info, status
    ''' and exception are copied; the value is not.
    ''' </summary>
    Public Function toOKCancelResult() As OKCancelResult

        Dim ResultTmp As New OKCancelResult

        Select Case mResult

            Case EMSuccessFail.resultSuccess

                ResultTmp.mResult = EMOKCancel.resultOK

            Case EMSuccessFail.resultFail

                ResultTmp.mResult = EMOKCancel.resultCancel

            Case Else

                ResultTmp.mResult = EMOKCancel.resultLater

        End Select

        ResultTmp.mInfo = mInfo
        ResultTmp.mStatus = mStatus
        ResultTmp.mException = mException

        Return ResultTmp.getSelf

    End Function

    ''' <summary>
    ''' Same mapping as toOKCancelResult, with the value copied too.
    ''' </summary>
    Public Function toOKCancelResultWithValue() As OKCancelResult(Of TValue)

        Dim ResultTmp As New OKCancelResult(Of TValue)

        Select Case mResult

            Case EMSuccessFail.resultSuccess

                ResultTmp.mResult = EMOKCancel.resultOK

            Case EMSuccessFail.resultFail

                ResultTmp.mResult = EMOKCancel.resultCancel

            Case Else

                ResultTmp.mResult = EMOKCancel.resultLater

        End Select

        ResultTmp.mInfo = mInfo
        ResultTmp.mStatus = mStatus
        ResultTmp.mValue = mValue
        ResultTmp.mException = mException

        Return ResultTmp.getSelf

    End Function

#End Region

#Region "ToProcessEndResult"

    ''' <summary>
    ''' The factory receives only the outcome and info, so the exception is assigned afterwards.
    ''' Status and value are not carried over.
    ''' </summary>
    Public Function toProcessEndResult() As ProcessResult

        Dim ResultTmp As ProcessResult = ProcessResult.createEndResult(mResult, mInfo)

        ResultTmp.mException = mException

        Return ResultTmp.getSelf

    End Function

    ''' <summary>
    ''' Same as toProcessEndResult, but builds a continue-type ProcessResult.
    ''' </summary>
    Public Function toProcessContinueResult() As ProcessResult

        Dim ResultTmp As ProcessResult = ProcessResult.createContinueResult(mResult, mInfo)

        ResultTmp.mException = mException

        Return ResultTmp.getSelf

    End Function

    ''' <summary>
    ''' Built directly with resultEnd, passing the outcome, value and info, and copying the
    ''' exception. mStatus is not carried over.
    ''' </summary>
    Public Function toProcessEndValueResult() As ProcessResult(Of TValue)

        Return New ProcessResult(Of TValue)(EMProcessResult.resultEnd, mResult, mValue, mInfo) With {.mException = mException}

    End Function

    ''' <summary>
    ''' Same as toProcessEndValueResult, but marked resultContinue.
    ''' </summary>
    Public Function toProcessContinueValueResult() As ProcessResult(Of TValue)

        Return New ProcessResult(Of TValue)(EMProcessResult.resultContinue, mResult, mValue, mInfo) With {.mException = mException}

    End Function

#End Region

#Region "ToHandleResult"

    ''' <summary>
    ''' Success becomes handleOK, fail becomes handleFail, and any other outcome becomes
    ''' handleCancel, so handleEnd and handleContinue are never produced here. Exception, status and
    ''' info are copied; the value is not.
    ''' </summary>
    Public Function toHandleResult() As HandleResult

        Dim ResultTmp As New HandleResult

        Select Case mResult

            Case EMSuccessFail.resultSuccess

                ResultTmp.mResult = EMHandleResult.handleOK

            Case EMSuccessFail.resultFail

                ResultTmp.mResult = EMHandleResult.handleFail

            Case Else

                ResultTmp.mResult = EMHandleResult.handleCancel

        End Select

        ResultTmp.mException = mException
        ResultTmp.mStatus = mStatus
        ResultTmp.mInfo = mInfo

        Return ResultTmp.getSelf

    End Function

#End Region

End Class

''' <summary>
''' Non-generic form fixed to an Integer payload. Its shared instances and factories are redeclared
''' with Shadows so they return SuccessFailResult rather than SuccessFailResult(Of Integer), which
''' lets callers chain these results without casts.
''' </summary>
<Serializable()>
<JsonObject(MemberSerialization.OptIn)>
Public Class SuccessFailResult
    Inherits SuccessFailResult(Of Integer)

#Region "Shared Constants/Variables"

    ''' <summary>
    ''' These are separate from the inherited shared instances, which have the generic type. Only
    ''' the Shadows properties of this class hand them out.
    ''' </summary>
    Private Shared _SuccessResult As SuccessFailResult = New SuccessFailResult(EMSuccessFail.resultSuccess, String.Empty)
    Private Shared _FailResult As SuccessFailResult = New SuccessFailResult(EMSuccessFail.resultFail, String.Empty)
    Private Shared _DoNothingResult As SuccessFailResult = New SuccessFailResult(EMSuccessFail.resultDoNothing, String.Empty)

#End Region

#Region "Constructors"

    Public Sub New()

        MyBase.New()

    End Sub

    Public Sub New(ByVal pResult As EMSuccessFail)

        MyBase.New(pResult)

    End Sub

    Public Sub New(ByVal pResult As EMSuccessFail, ByVal pInfo As String)

        MyBase.New(pResult, pInfo)

    End Sub

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Shadows the generic getSelf so that calls through this class return the non-generic type.
    ''' </summary>
    Public Shadows Function getSelf() As SuccessFailResult

        Return Me

    End Function

#End Region

#Region "FuncThenFunc"

    ''' <summary>
    ''' Same branching as the generic FuncThenFunc, with handlers and return typed as the
    ''' non-generic class.
    ''' </summary>
    Public Overloads Shared Function FuncThenFunc(ByVal pPrevResult As SuccessFailResult, ByVal pSuccessHandler As Func(Of SuccessFailResult), ByVal pFailHandler As Func(Of SuccessFailResult)) As SuccessFailResult

        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then

            If pSuccessHandler IsNot Nothing Then

                Return pSuccessHandler.Invoke

            End If

        ElseIf pPrevResult.mResult = EMSuccessFail.resultFail Then

            If pFailHandler IsNot Nothing Then

                Return pFailHandler.Invoke

            End If

        End If

        Return pPrevResult

    End Function

    ''' <summary>
    ''' Success-only shortcut. It has the same role as FuncThenSuccessFunc in the generic class.
    ''' </summary>
    Public Overloads Shared Function FuncThenFunc(ByVal pPrevResult As SuccessFailResult, ByVal pSuccessHandler As Func(Of SuccessFailResult)) As SuccessFailResult

        Return FuncThenFunc(pPrevResult, pSuccessHandler, Nothing)

    End Function

    ''' <summary>
    ''' Named FuncThenFuncWithValue here, whereas the generic class uses FuncThenFunc(Of T1).
    ''' pValue1 goes only to the success handler.
    ''' </summary>
    Public Overloads Shared Function FuncThenFuncWithValue(Of T1)(ByVal pPrevResult As SuccessFailResult, ByVal pSuccessHandler As Func(Of T1, SuccessFailResult), ByVal pFailHandler As Func(Of SuccessFailResult), ByVal pValue1 As T1) As SuccessFailResult

        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then

            If pSuccessHandler IsNot Nothing Then

                Return pSuccessHandler.Invoke(pValue1)

            End If

        ElseIf pPrevResult.mResult = EMSuccessFail.resultFail Then

            If pFailHandler IsNot Nothing Then

                Return pFailHandler.Invoke

            End If

        End If

        Return pPrevResult

    End Function

    ''' <summary>
    ''' Success-only form with no fail handler.
    ''' </summary>
    Public Overloads Shared Function FuncThenFuncWithValue(Of T1)(ByVal pPrevResult As SuccessFailResult, ByVal pSuccessHandler As Func(Of T1, SuccessFailResult), ByVal pValue1 As T1) As SuccessFailResult

        Return FuncThenFuncWithValue(Of T1)(pPrevResult, pSuccessHandler, Nothing, pValue1)

    End Function

    ''' <summary>
    ''' Same once-per-object message box on an unhandled failure as the generic version.
    ''' </summary>
    Public Overloads Shared Function FuncThenFuncWithMsgBox(ByVal pPrevResult As SuccessFailResult, ByVal pSuccessHandler As Func(Of SuccessFailResult), ByVal pFailHandler As Func(Of SuccessFailResult)) As SuccessFailResult

        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then

            If pSuccessHandler IsNot Nothing Then

                Return pSuccessHandler.Invoke

            End If

        ElseIf pPrevResult.mResult = EMSuccessFail.resultFail Then

            If pFailHandler IsNot Nothing Then

                Return pFailHandler.Invoke

            Else

                If pPrevResult.mMsgShowed = False Then
                    MsgBox(pPrevResult.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    pPrevResult.mMsgShowed = True
                End If

            End If

        End If

        Return pPrevResult

    End Function

    ''' <summary>
    ''' Value-passing variant of FuncThenFuncWithMsgBox with the same message rule.
    ''' </summary>
    Public Overloads Shared Function FuncThenFuncWithValueAndMsgBox(Of T1)(ByVal pPrevResult As SuccessFailResult, ByVal pSuccessHandler As Func(Of T1, SuccessFailResult), ByVal pFailHandler As Func(Of SuccessFailResult), ByVal pValue1 As T1) As SuccessFailResult

        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then

            If pSuccessHandler IsNot Nothing Then

                Return pSuccessHandler.Invoke(pValue1)

            End If

        ElseIf pPrevResult.mResult = EMSuccessFail.resultFail Then

            If pFailHandler IsNot Nothing Then

                Return pFailHandler.Invoke

            Else

                If pPrevResult.mMsgShowed = False Then
                    MsgBox(pPrevResult.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    pPrevResult.mMsgShowed = True
                End If

            End If

        End If

        Return pPrevResult

    End Function

#End Region

#Region "FuncThenAct"

    Public Overloads Shared Function FuncThenAct(ByVal pPrevResult As SuccessFailResult, ByVal pSuccessHandler As Action) As SuccessFailResult

        Return FuncThenAct(pPrevResult, pSuccessHandler, Nothing)

    End Function

    Public Overloads Shared Function FuncThenAct(ByVal pPrevResult As SuccessFailResult, ByVal pSuccessHandler As Action(Of SuccessFailResult)) As SuccessFailResult

        Return FuncThenAct(pPrevResult, pSuccessHandler, Nothing)

    End Function

    ''' <summary>
    ''' The generic version returns pPrevResult itself, so the base-typed reference it returns is
    ''' this object and converts back to SuccessFailResult at run time.
    ''' </summary>
    Public Overloads Shared Function FuncThenAct(ByVal pPrevResult As SuccessFailResult, ByVal pSuccessHandler As Action, ByVal pFailHandler As Action) As SuccessFailResult

        Return SuccessFailResult(Of Integer).FuncThenAct(pPrevResult, pSuccessHandler, pFailHandler)

    End Function

    ''' <summary>
    ''' Reimplemented here so the actions receive the non-generic type. pPrevResult is returned in
    ''' every case.
    ''' </summary>
    Public Overloads Shared Function FuncThenAct(ByVal pPrevResult As SuccessFailResult, ByVal pSuccessHandler As Action(Of SuccessFailResult), ByVal pFailHandler As Action(Of SuccessFailResult)) As SuccessFailResult

        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then

            If pSuccessHandler IsNot Nothing Then

                pSuccessHandler.Invoke(pPrevResult)

            End If

        ElseIf pPrevResult.mResult = EMSuccessFail.resultFail Then

            If pFailHandler IsNot Nothing Then

                pFailHandler.Invoke(pPrevResult)

            End If

        End If

        Return pPrevResult

    End Function

#End Region

#Region "FuncThenActWithValue"

    '--FuncThenActWithValue
    Public Overloads Shared Function FuncThenActWithValue(Of T1)(ByVal pPrevResult As SuccessFailResult, ByVal pSuccessHandler As Action(Of T1), ByVal pFailHandler As Action, ByVal pValue1 As T1) As SuccessFailResult

        ' Delegates to the generic version, which returns pPrevResult itself, so converting the
        ' result back to this class holds.
        Return SuccessFailResult(Of Integer).FuncThenActWithValue(Of T1)(pPrevResult, pSuccessHandler, pFailHandler, pValue1)

    End Function

#End Region

#Region "Properties"

    ''' <summary>
    ''' Same refresh rule as the generic properties, applied to this class's own cached instances:
    ''' replace the instance when its info is non-empty.
    ''' </summary>
    Public Shadows Shared ReadOnly Property mSuccessResult() As SuccessFailResult
        Get
            If Not String.IsNullOrEmpty(_SuccessResult.mInfo) Then

                _SuccessResult = New SuccessFailResult(EMSuccessFail.resultSuccess, String.Empty)

            End If

            Return _SuccessResult

        End Get
    End Property

    Public Shadows Shared ReadOnly Property mFailResult() As SuccessFailResult
        Get
            If Not String.IsNullOrEmpty(_FailResult.mInfo) Then

                _FailResult = New SuccessFailResult(EMSuccessFail.resultFail, String.Empty)

            End If

            Return _FailResult

        End Get
    End Property

    Public Shadows Shared ReadOnly Property mDoNothingResult() As SuccessFailResult
        Get
            If Not String.IsNullOrEmpty(_DoNothingResult.mInfo) Then

                _DoNothingResult = New SuccessFailResult(EMSuccessFail.resultDoNothing, String.Empty)

            End If

            Return _DoNothingResult

        End Get
    End Property

#End Region

#Region "Shared Methods"

    ''' <summary>
    ''' Shadows hides every base overload of the same name when called through this class, so the
    ''' value-taking generic form is not reached this way.
    ''' </summary>
    Public Shadows Shared Function createDoNothingResult(ByVal pInfo As String) As SuccessFailResult

        Return New SuccessFailResult(EMSuccessFail.resultDoNothing, pInfo)

    End Function

    Public Shadows Shared Function createFailResult(ByVal pInfo As String) As SuccessFailResult

        Return New SuccessFailResult(EMSuccessFail.resultFail, pInfo)

    End Function

    ''' <summary>
    ''' A Nothing exception returns this class's shared fail instance with empty info.
    ''' </summary>
    Public Shadows Shared Function createFailResult(ByVal pException As Exception) As SuccessFailResult

        If pException IsNot Nothing Then

            Return New SuccessFailResult(EMSuccessFail.resultFail, pException.Message) With {.mException = pException}

        Else

            Return mFailResult

        End If

    End Function

    ''' <summary>
    ''' Unlike the generic overload, the info is pInfo alone and the exception message is not
    ''' appended: "Load failed" stays "Load failed" while the exception is stored. A Nothing
    ''' exception falls back to createFailResult(pInfo), which keeps the text.
    ''' </summary>
    Public Shadows Shared Function createFailResult(ByVal pInfo As String, ByVal pException As Exception) As SuccessFailResult

        If pException IsNot Nothing Then
            Return New SuccessFailResult(EMSuccessFail.resultFail, pInfo) With {.mException = pException}
        Else
            Return createFailResult(pInfo)
        End If

    End Function

    ''' <summary>
    ''' Colon join, the same as the generic version, for example "Save:Access denied". A Nothing
    ''' exception keeps pInfo.
    ''' </summary>
    Public Shadows Shared Function createFailResultAutoConcat(ByVal pInfo As String, ByVal pException As Exception) As SuccessFailResult

        If pException IsNot Nothing Then
            Return New SuccessFailResult(EMSuccessFail.resultFail, pInfo & ":" & pException.Message) With {.mException = pException}
        Else
            Return createFailResult(pInfo)
        End If

    End Function

    ''' <summary>
    ''' Takes info rather than a value, since the payload type is fixed to Integer here.
    ''' </summary>
    Public Shadows Shared Function createSuccessResult(ByVal pInfo As String) As SuccessFailResult

        Return New SuccessFailResult(EMSuccessFail.resultSuccess, pInfo)

    End Function

    ''' <summary>
    ''' Accepts any EMSuccessFail value as given, with no check on it.
    ''' </summary>
    Public Shared Function createNotOKResult(ByVal pResult As EMSuccessFail, ByVal pInfo As String) As SuccessFailResult

        Return New SuccessFailResult(pResult, pInfo)

    End Function

#End Region

End Class

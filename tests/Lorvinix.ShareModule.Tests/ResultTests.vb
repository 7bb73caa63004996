' Drives the result types only through their static factories, presets and converters, and checks
' what each call returns. The only state the tests share is the preset members such as mSuccess
' and mDoNothing, which one test alters and others read. A fail travels through throwIfFalse as an
' exception and is rebuilt by createResultByException, and a captured counter shows how many steps
' each chain runs.
Imports Lorvinix.Contracts.Share
Imports Lorvinix.ShareModule
Imports Xunit

' The result objects of the share module: factories, the exception round trip, chains, filters and
' the contract view that the callers use.
Public Class ResultTests

    ''' <summary>
    ''' Each call returns a new fail, and its info "disk full" must come back unchanged, with no
    ''' name prefix, from the one-argument createResultByException.
    ''' </summary>
    Private Function failingStep() As SuccessFailResult
        Return SuccessFailResult.createFailResult("disk full")
    End Function

    <Fact>
    Public Sub ThrowIfFalseAndCreateResultByExceptionGiveBackTheFailingResult()
        ' The callers' pattern: steps .throwIfFalse() in Try, createResultByException(ex) in Catch.
        Dim lResult As SuccessFailResult
        ' mSuccess passes throwIfFalse, so control reaches failingStep, whose throw skips the
        ' later assignment of mSuccess and lands in Catch.
        Try
            SuccessFailResult.mSuccess.throwIfFalse()
            failingStep().throwIfFalse()
            lResult = SuccessFailResult.mSuccess
        Catch ex As Exception
            lResult = SuccessFailResult.createResultByException(ex)
        End Try
        Assert.Equal(EMSuccessFail.resultFail, lResult.mResult)
        Assert.Equal("disk full", lResult.mInfo)

        ' A do-nothing thrown by throwIfFalseOrNothing stays do-nothing.
        Try
            ' The named overload joins name and info with a colon, so "init" and "idle" give
            ' "init:idle", and the do-nothing state is not turned into a fail.
            SuccessFailResult(Of Integer).createDoNothing("idle").throwIfFalseOrNothing()
        Catch ex As Exception
            Dim lNothing = SuccessFailResult(Of Integer).createResultByException("init", ex)
            Assert.Equal(EMSuccessFail.resultDoNothing, lNothing.mResult)
            Assert.Equal("init:idle", lNothing.mInfo)
        End Try

        ' Any other exception becomes a fail result that holds it.
        Dim lEx As New InvalidOperationException("timeout")
        ' A plain exception keeps its message behind the name ("Save:timeout") and is held by
        ' reference, as Assert.Same checks.
        Dim lOther = SuccessFailResult.createResultByException("Save", lEx)
        Assert.Equal(EMSuccessFail.resultFail, lOther.mResult)
        Assert.Equal("Save:timeout", lOther.mInfo)
        Assert.Same(lEx, lOther.mException)
        Assert.Equal(EMYesNo.resultNo, YesNoResult.createResultByException(lEx).mResult)
        Assert.Equal(EMOKCancel.resultCancel, OKCancelResult.createResultByException(lEx).mResult)
    End Sub

    <Fact>
    Public Sub DoFuncListChainsStopWhereTheirRuleSays()
        ' lCalls counts only lSuccess and lNothing; the inline fail step further down adds nothing
        ' to it.
        Dim lCalls As Integer
        Dim lSuccess As Func(Of SuccessFailResult) = Function()
                                                         lCalls += 1
                                                         Return SuccessFailResult.createSuccessResult("ok")
                                                     End Function
        Dim lNothing As Func(Of SuccessFailResult) = Function()
                                                         lCalls += 1
                                                         Return SuccessFailResult.createDoNothingResult("skip")
                                                     End Function
        ' doFuncListBasic stops at the first result that is not a success.
        Dim lBasic = SuccessFailResult.doFuncListBasic(SuccessFailResult.mSuccess, lSuccess, lNothing, lSuccess)
        ' From mSuccess, the first lSuccess makes call 1 and lNothing makes call 2, and its
        ' do-nothing ends the chain, so the last lSuccess never runs.
        Assert.Equal(EMSuccessFail.resultDoNothing, lBasic.mResult)
        Assert.Equal(2, lCalls)

        ' doFuncListWhenNotFailed runs past do-nothing and stops only at a fail.
        lCalls = 0
        Dim lFailSeen As SuccessFailResult = Nothing
        ' With Nothing as the start, lNothing runs once and the chain goes on; the fail step ends
        ' it and is handed to the callback as the same object, so lSuccess is skipped and the
        ' count stays 1.
        Dim lNotFailed = SuccessFailResult.doFuncListWhenNotFailed(Nothing, Sub(p) lFailSeen = p,
                                                                    lNothing, Function() SuccessFailResult.createFail("stop"), lSuccess)
        Assert.Equal("stop", lNotFailed.mInfo)
        Assert.Same(lNotFailed, lFailSeen)
        Assert.Equal(1, lCalls)
    End Sub

    <Fact>
    Public Sub FiltratesKeepTheirOrderOfPrecedence()
        Dim lFail = SuccessFailResult.createFail("a")
        Dim lNothing = SuccessFailResult.createDoNothing("n")
        Dim lSuccess = SuccessFailResult.createSuccess("s")
        ' A fail wins wherever it stands and the very instance comes back; with no fail among the
        ' arguments, not even with a do-nothing and Nothing, the result is a success.
        Assert.Same(lFail, SuccessFailResult.filtrateFailResult(lSuccess, lNothing, lFail))
        Assert.Equal(EMSuccessFail.resultSuccess, SuccessFailResult.filtrateFailResult(lNothing, Nothing).mResult)
        Assert.Equal(EMSuccessFail.resultSuccess, SuccessFailResult.filtrateFailOrSuccessResult(lNothing, lSuccess).mResult)
        Assert.Equal(EMSuccessFail.resultDoNothing, SuccessFailResult.filtrateFailOrNothingResult(lSuccess, lNothing).mResult)
        Assert.Equal(EMSuccessFail.resultFail, SuccessFailResult.filtrateSuccessResult(lNothing, lFail).mResult)

        ' The generic filter turns the shared fail into its own type.
        Dim lTyped = SuccessFailResult(Of String).filtrateSuccessResult(SuccessFailResult(Of String).createDoNothing(), SuccessFailResult(Of String).createFail("x"))
        Assert.Equal(EMSuccessFail.resultFail, lTyped.mResult)
    End Sub

    <Fact>
    Public Sub APresetThatACallerChangesIsFreshForTheNextReader()
        ' Callers take a preset and turn it into their own result without an info text.
        SuccessFailResult.mSuccess.setFail()
        SuccessFailResult(Of String).mSuccessResult.setFail()
        SuccessFailResult(Of String).mDoNothingResult.setStatusEnd()
        ' These reads must see success and status 0; had the earlier reads returned one shared
        ' object, setFail and setStatusEnd would show here.
        Assert.Equal(EMSuccessFail.resultSuccess, SuccessFailResult.mSuccessResult.mResult)
        Assert.Equal(EMSuccessFail.resultSuccess, SuccessFailResult(Of String).mSuccess.mResult)
        Assert.Equal(0, CInt(SuccessFailResult(Of String).mDoNothing.mStatus))
    End Sub

    <Fact>
    Public Sub ContractViewBranchesOnTheResult()
        Dim lRan As New List(Of String)
        Dim lResult As ISuccessFailResult(Of Integer) = SuccessFailResult(Of Integer).createSuccess(7)
        ' A success runs trueNext's action, skips falseNext's and takes resultNext's first action,
        ' giving "true" then "ok".
        lResult.trueNext(Sub(p) lRan.Add("true")).falseNext(Sub(p) lRan.Add("false")).resultNext(Sub(p) lRan.Add("ok"), Sub(p) lRan.Add("no"))
        Assert.Equal({"true", "ok"}, lRan)
        Assert.True(lResult.toReversal().isFalse())
        ' Seen as IFunctionResult, this success has mResult 1.
        Assert.Equal(1, CType(lResult, IFunctionResult).mResult)

        ' nothingAsTrue leaves the shared do-nothing result as it is.
        Dim lShared = SuccessFailResult.mDoNothing
        Assert.True(lShared.nothingAsTrue().isTrue())
        Assert.True(lShared.isNothing())

        ' Conversions keep true/false/nothing across the families.
        Assert.Equal(EMYesNo.resultNo, SuccessFailResult(Of Integer).createFail("f").toYesNoResult().mResult)
        Assert.Equal(EMSuccessFail.resultDoNothing, YesNoResult.createUnknown("u").toSuccessFailResult().mResult)
        Assert.Equal(EMOKCancel.resultOK, CType(SuccessFailResult.mSuccess, ISuccessFailResult).toOKCancelResult().mResult)
        Assert.Equal(EMSuccessFail.resultFail, New HandleResult(EMHandleResult.handleCancel).toSuccessFailResult().mResult)
        Assert.True(New HandleResult(Of Integer)(EMHandleResult.handleOK).isTrue())
    End Sub

End Class

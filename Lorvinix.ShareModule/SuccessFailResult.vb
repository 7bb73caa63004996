' Represents the outcome of an operation as success, failure or do-nothing, built on the
' Integer-valued generic base, and offers shared helpers to create, chain and merge such outcomes.
' The doFuncList* methods run handler lists in order and stop at the first outcome that ends the
' chain. Their variants differ in what each handler receives (a fixed value, nothing, or the
' previous result) and in whether a do-nothing outcome also stops the chain. The FuncThen* helpers
' branch on one earlier result, the filtrate* helpers pick one result out of many, and the create*
' factories build fresh instances. Three shared instances back mSuccess, mFail and mDoNothing, and
' each is rebuilt once a caller has changed its mInfo, mResult or mStatus.
Imports System.Text

Imports Lorvinix.Contracts.Share
Imports Newtonsoft.Json


Namespace Lorvinix.ShareModule

''' <summary>
''' With MemberSerialization.OptIn, Json.NET writes only members explicitly marked for
''' serialization. This class adds no such members of its own; its only fields are shared, and
''' Json.NET does not write shared fields.
''' </summary>
<Serializable, JsonObject(MemberSerialization.OptIn)> _
Public Class SuccessFailResult
    Inherits SuccessFailResult(Of Integer)
    Implements ISuccessFailResult

    ''' <summary>
    ''' These are the cached instances handed out by mSuccess, mFail and mDoNothing. Each starts
    ''' with an empty info string, and its getter swaps in a new instance once mInfo, mResult or
    ''' mStatus no longer match these starting values.
    ''' </summary>
    Private Shared _SuccessResult As New SuccessFailResult(EMSuccessFail.resultSuccess, String.Empty)
    Private Shared _FailResult As New SuccessFailResult(EMSuccessFail.resultFail, String.Empty)
    Private Shared _DoNothingResult As New SuccessFailResult(EMSuccessFail.resultDoNothing, String.Empty)

    #Region "构造方法"
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(pResult As EMSuccessFail)
        MyBase.New(pResult)
    End Sub

    Public Sub New(pResult As EMSuccessFail, pInfo As String)
        MyBase.New(pResult, pInfo)
    End Sub

#End Region

    #Region "类型转换"

    ''' <summary>
    ''' Returns this same instance, not a copy, typed as the derived class.
    ''' </summary>
    Public Function getSelf() As SuccessFailResult
        Return Me
    End Function

    #End Region

    #Region "连续操作列表return型"

    ''' <summary>
    ''' Each handler receives the same pValue, never the previous result. Null entries are skipped,
    ''' and the first result that is not success is returned at once. Example: with a successful
    ''' pPrevResult and handlers [h1 gives success, Nothing, h3 gives fail, h4], h4 never runs and
    ''' h3's result comes back. If every entry is Nothing, pPrevResult itself is returned.
    ''' </summary>
    Public Shared Function doFuncListWithValue(Of T)(
        pPrevResult As SuccessFailResult, pValue As T, ParamArray pNextHandler As Func(Of T, SuccessFailResult)()
        ) As SuccessFailResult

        ' A Nothing start gives the shared do-nothing instance, and no handler runs.
        If pPrevResult Is Nothing Then
            Return mDoNothingResult
        End If

        ' A pPrevResult that failed or did nothing passes straight through, so a chain never
        ' starts from a non-success outcome.
        If pPrevResult.mResult <> EMSuccessFail.resultSuccess OrElse pNextHandler Is Nothing OrElse pNextHandler.Length <= 0 Then
            Return pPrevResult
        End If

        Dim lResult As SuccessFailResult = pPrevResult
        For i% = 0 To pNextHandler.Length - 1
            Dim iFunc As Func(Of T, SuccessFailResult) = pNextHandler(i)
            If iFunc Is Nothing Then
                Continue For
            End If

            lResult = iFunc.Invoke(pValue)
            If lResult.mResult <> EMSuccessFail.resultSuccess Then
                Return lResult
            End If
        Next

        Return lResult
    End Function

    ''' <summary>
    ''' The fail handler is called only for its side effect, and its returned result is discarded.
    ''' The chain's own result is what comes back.
    ''' </summary>
    Public Shared Function doFuncListWithFailHandler(Of T)(
    pPrevResult As SuccessFailResult, pValue As T, pFailHandler As Func(Of SuccessFailResult, SuccessFailResult),
    ParamArray pNextHandler As Func(Of T, SuccessFailResult)()
    ) As SuccessFailResult

        Dim lResult As SuccessFailResult = doFuncListWithValue(Of T)(pPrevResult, pValue, pNextHandler)

        ' Any non-success outcome triggers the fail handler. This includes the do-nothing result
        ' given for a Nothing pPrevResult and a pPrevResult that had already failed before any
        ' handler ran.
        If lResult.mResult <> EMSuccessFail.resultSuccess AndAlso pFailHandler IsNot Nothing Then
            Call pFailHandler(lResult)
        End If

        Return lResult
    End Function

    Public Shared Function doFuncListWithFailHandler(Of T)(
    pPrevResult As SuccessFailResult, pValue As T, pFailHandler As Action(Of SuccessFailResult), ParamArray pNextHandler As Func(Of T, SuccessFailResult)()
    ) As SuccessFailResult

        Dim lResult As SuccessFailResult = doFuncListWithValue(Of T)(pPrevResult, pValue, pNextHandler)

        If lResult.mResult <> EMSuccessFail.resultSuccess AndAlso pFailHandler IsNot Nothing Then
            Call pFailHandler(lResult)
        End If

        Return lResult
    End Function

    ''' <summary>
    ''' Exactly one of the two handlers can run, chosen by the chain's final result. A do-nothing
    ''' outcome goes to the fail handler.
    ''' </summary>
    Public Shared Function doFuncListWithSuccessFailHandler(Of T)(
        pPrevResult As SuccessFailResult, pValue As T, pSuccessHandler As Action(Of SuccessFailResult),
        pFailHandler As Action(Of SuccessFailResult), ParamArray pNextHandler As Func(Of T, SuccessFailResult)()
        ) As SuccessFailResult

        Dim lResult As SuccessFailResult = doFuncListWithValue(Of T)(pPrevResult, pValue, pNextHandler)

        If lResult.mResult = EMSuccessFail.resultSuccess Then
            If pSuccessHandler IsNot Nothing Then
                Call pSuccessHandler(lResult)
            End If
        ElseIf pFailHandler IsNot Nothing Then
            Call pFailHandler(lResult)
        End If

        Return lResult
    End Function


    ''' <summary>
    ''' Same stop rules as doFuncListWithValue, but the handlers take no argument.
    ''' </summary>
    Public Shared Function doFuncListBasic(
    pPrevResult As SuccessFailResult, ParamArray pNextHandler As Func(Of SuccessFailResult)()
    ) As SuccessFailResult

        If pPrevResult Is Nothing Then
            Return mDoNothingResult
        End If

        If pPrevResult.mResult <> EMSuccessFail.resultSuccess OrElse pNextHandler Is Nothing OrElse pNextHandler.Length <= 0 Then
            Return pPrevResult
        End If

        Dim lResult As SuccessFailResult = pPrevResult
        For i% = 0 To pNextHandler.Length - 1
            Dim iFunc As Func(Of SuccessFailResult) = pNextHandler(i)
            If iFunc Is Nothing Then
                Continue For
            End If

            lResult = iFunc.Invoke
            If lResult.mResult <> EMSuccessFail.resultSuccess Then
                Return lResult
            End If
        Next

        Return lResult
    End Function

    Public Shared Function doFuncListWithFailHandler(
    pPrevResult As SuccessFailResult, pFailHandler As Action(Of SuccessFailResult),
    ParamArray pNextHandler As Func(Of SuccessFailResult)()
    ) As SuccessFailResult

        ' The ParamArray is passed on as a single array, so doFuncListBasic sees the same handler
        ' list.
        Dim lResult As SuccessFailResult = doFuncListBasic(pPrevResult, pNextHandler)

        If lResult.mResult <> EMSuccessFail.resultSuccess AndAlso pFailHandler IsNot Nothing Then
            Call pFailHandler(lResult)
        End If

        Return lResult
    End Function

    Public Shared Function doFuncListWithSuccessFailHandler(
    pPrevResult As SuccessFailResult, pSuccessHandler As Action(Of SuccessFailResult),
    pFailHandler As Action(Of SuccessFailResult), ParamArray pNextHandler As Func(Of SuccessFailResult)()
    ) As SuccessFailResult

        Dim lResult As SuccessFailResult = doFuncListBasic(pPrevResult, pNextHandler)

        If lResult.mResult = EMSuccessFail.resultSuccess Then
            If pSuccessHandler IsNot Nothing Then
                Call pSuccessHandler(lResult)
            End If
        ElseIf pFailHandler IsNot Nothing Then
            Call pFailHandler(lResult)
        End If

        Return lResult
    End Function

    ''' <summary>
    ''' Each handler receives the result of the step before it, forming a pipeline. Example: from
    ''' success s0, h1(s0) gives s1 and h2(s1) gives s2. If s1 is not success, h2 never runs and s1
    ''' is returned.
    ''' </summary>
    Public Shared Function doFuncListBasic(
    pPrevResult As SuccessFailResult, ParamArray pNextHandler As Func(Of SuccessFailResult, SuccessFailResult)()
    ) As SuccessFailResult

        If pPrevResult Is Nothing Then
            Return mDoNothingResult
        End If

        If pPrevResult.mResult <> EMSuccessFail.resultSuccess OrElse pNextHandler Is Nothing OrElse pNextHandler.Length <= 0 Then
            Return pPrevResult
        End If

        Dim lResult As SuccessFailResult = pPrevResult
        For i% = 0 To pNextHandler.Length - 1
            Dim iFunc As Func(Of SuccessFailResult, SuccessFailResult) = pNextHandler(i)
            If iFunc Is Nothing Then
                Continue For
            End If

            lResult = iFunc.Invoke(lResult)
            If lResult.mResult <> EMSuccessFail.resultSuccess Then
                Return lResult
            End If
        Next

        Return lResult
    End Function

    ''' <summary>
    ''' Like the earlier overload, the fail handler's return value is ignored.
    ''' </summary>
    Public Shared Function doFuncListWithFailHandler(
    pPrevResult As SuccessFailResult, pFailHandler As Func(Of SuccessFailResult, SuccessFailResult),
    ParamArray pNextHandler As Func(Of SuccessFailResult, SuccessFailResult)()
    ) As SuccessFailResult

        Dim lResult As SuccessFailResult = doFuncListBasic(pPrevResult, pNextHandler)

        If lResult.mResult <> EMSuccessFail.resultSuccess AndAlso pFailHandler IsNot Nothing Then
            Call pFailHandler(lResult)
        End If

        Return lResult
    End Function

    ''' <summary>
    ''' Unlike doFuncListBasic, this method needs no starting result. Only resultFail stops the
    ''' list, so handlers that did nothing let the rest run. The success handler runs whenever no
    ''' failure occurred, even when the last result was do-nothing.
    ''' </summary>
    Public Shared Function doFuncListWhenNotFailed(
    pSuccessHandler As Action(Of SuccessFailResult), pFailHandler As Action(Of SuccessFailResult),
    ParamArray pHandlerList As Func(Of SuccessFailResult)()
    ) As SuccessFailResult

        If pHandlerList Is Nothing OrElse pHandlerList.Count <= 0 Then
            Return mDoNothingResult
        End If

        ' If every entry is Nothing, this shared do-nothing instance is what the success handler
        ' receives and what the method returns.
        Dim lResult As SuccessFailResult = mDoNothing

        For i% = 0 To pHandlerList.Length - 1
            Dim iFunc As Func(Of SuccessFailResult) = pHandlerList(i)
            If iFunc Is Nothing Then
                Continue For
            End If

            lResult = iFunc.Invoke
            If lResult.mResult = EMSuccessFail.resultFail Then
                If pFailHandler IsNot Nothing Then
                    Call pFailHandler(lResult)
                End If

                Return lResult
            End If
        Next

        If pSuccessHandler IsNot Nothing Then
            Call pSuccessHandler(lResult)
        End If

        Return lResult
    End Function

    ''' <summary>
    ''' Stricter than doFuncListWhenNotFailed: any non-success result, including do-nothing, stops
    ''' the list and goes to the fail handler.
    ''' </summary>
    Public Shared Function doFuncListWhenSuccess(
    pSuccessHandler As Action(Of SuccessFailResult), pFailHandler As Action(Of SuccessFailResult),
    ParamArray pHandlerList As Func(Of SuccessFailResult)()
    ) As SuccessFailResult

        If pHandlerList Is Nothing OrElse pHandlerList.Count <= 0 Then
            Return mDoNothingResult
        End If

        Dim lResult As SuccessFailResult = mDoNothing

        For i% = 0 To pHandlerList.Length - 1
            Dim iFunc As Func(Of SuccessFailResult) = pHandlerList(i)
            If iFunc Is Nothing Then
                Continue For
            End If

            lResult = iFunc.Invoke
            If lResult.mResult <> EMSuccessFail.resultSuccess Then
                If pFailHandler IsNot Nothing Then
                    Call pFailHandler(lResult)
                End If

                Return lResult
            End If
        Next

        If pSuccessHandler IsNot Nothing Then
            Call pSuccessHandler(lResult)
        End If

        Return lResult
    End Function

    ''' <summary>
    ''' Pipeline form of doFuncListWhenNotFailed. The first handler receives the shared do-nothing
    ''' instance. If that handler changes its mInfo, mResult or mStatus, the getter replaces the
    ''' shared instance on its next read.
    ''' </summary>
    Public Shared Function doFuncListWhenNotFailed(
    pSuccessHandler As Action(Of SuccessFailResult), pFailHandler As Action(Of SuccessFailResult),
    ParamArray pHandlerList As Func(Of SuccessFailResult, SuccessFailResult)()
    ) As SuccessFailResult

        If pHandlerList Is Nothing OrElse pHandlerList.Count <= 0 Then
            Return mDoNothingResult
        End If

        Dim lResult As SuccessFailResult = mDoNothing

        For i% = 0 To pHandlerList.Length - 1
            Dim iFunc As Func(Of SuccessFailResult, SuccessFailResult) = pHandlerList(i)
            If iFunc Is Nothing Then
                Continue For
            End If

            lResult = iFunc.Invoke(lResult)
            If lResult.mResult = EMSuccessFail.resultFail Then
                If pFailHandler IsNot Nothing Then
                    Call pFailHandler(lResult)
                End If

                Return lResult
            End If
        Next

        If pSuccessHandler IsNot Nothing Then
            Call pSuccessHandler(lResult)
        End If

        Return lResult
    End Function

    ''' <summary>
    ''' Pipeline form of doFuncListWhenSuccess. Any non-success stops the list, and the first
    ''' handler again receives the shared do-nothing instance.
    ''' </summary>
    Public Shared Function doFuncListWhenSuccess(
    pSuccessHandler As Action(Of SuccessFailResult), pFailHandler As Action(Of SuccessFailResult),
    ParamArray pHandlerList As Func(Of SuccessFailResult, SuccessFailResult)()
    ) As SuccessFailResult

        If pHandlerList Is Nothing OrElse pHandlerList.Count <= 0 Then
            Return mDoNothingResult
        End If

        Dim lResult As SuccessFailResult = mDoNothing

        For i% = 0 To pHandlerList.Length - 1
            Dim iFunc As Func(Of SuccessFailResult, SuccessFailResult) = pHandlerList(i)
            If iFunc Is Nothing Then
                Continue For
            End If

            lResult = iFunc.Invoke(lResult)
            If lResult.mResult <> EMSuccessFail.resultSuccess Then
                If pFailHandler IsNot Nothing Then
                    Call pFailHandler(lResult)
                End If

                Return lResult
            End If
        Next

        If pSuccessHandler IsNot Nothing Then
            Call pSuccessHandler(lResult)
        End If

        Return lResult
    End Function

    ''' <summary>
    ''' The result is the last non-null handler's result unless some handler failed. Example: [h1
    ''' gives success, h2 gives do-nothing] returns h2's do-nothing result.
    ''' </summary>
    Public Shared Function doFuncListSimpleWhenNotFailed(
    ParamArray pNextHandler As Func(Of SuccessFailResult)()
    ) As SuccessFailResult

        If pNextHandler Is Nothing OrElse pNextHandler.Length <= 0 Then
            Return mDoNothingResult
        End If

        Dim lResult As SuccessFailResult = mDoNothingResult

        For i% = 0 To pNextHandler.Length - 1
            Dim iFunc As Func(Of SuccessFailResult) = pNextHandler(i)
            If iFunc Is Nothing Then
                Continue For
            End If

            lResult = iFunc.Invoke
            If lResult.mResult = EMSuccessFail.resultFail Then
                Return lResult
            End If
        Next

        Return lResult
    End Function

    ''' <summary>
    ''' Pipeline form with no callbacks. Each handler gets the previous result, starting from the
    ''' shared do-nothing instance.
    ''' </summary>
    Public Shared Function doFuncListSimpleWhenNotFailed(
        ParamArray pNextHandler As Func(Of SuccessFailResult, SuccessFailResult)()
    ) As SuccessFailResult

        If pNextHandler Is Nothing OrElse pNextHandler.Length <= 0 Then
            Return mDoNothingResult
        End If

        Dim lResult As SuccessFailResult = mDoNothingResult
        For i% = 0 To pNextHandler.Length - 1
            Dim iFunc As Func(Of SuccessFailResult, SuccessFailResult) = pNextHandler(i)
            If iFunc Is Nothing Then
                Continue For
            End If

            lResult = iFunc.Invoke(lResult)
            If lResult.mResult = EMSuccessFail.resultFail Then
                Return lResult
            End If
        Next

        Return lResult
    End Function

    ''' <summary>
    ''' Stops at the first non-success result. With only null entries, the shared do-nothing
    ''' instance is returned.
    ''' </summary>
    Public Shared Function doFuncListSimpleWhenSuccess(
    ParamArray pNextHandler As Func(Of SuccessFailResult)()
    ) As SuccessFailResult

        If pNextHandler Is Nothing OrElse pNextHandler.Length <= 0 Then
            Return mDoNothingResult
        End If

        Dim lResult As SuccessFailResult = mDoNothingResult

        For i% = 0 To pNextHandler.Length - 1
            Dim iFunc As Func(Of SuccessFailResult) = pNextHandler(i)
            If iFunc Is Nothing Then
                Continue For
            End If

            lResult = iFunc.Invoke
            If lResult.mResult <> EMSuccessFail.resultSuccess Then
                Return lResult
            End If
        Next

        Return lResult
    End Function

    ''' <summary>
    ''' Pipeline form. The first handler receives the shared do-nothing instance, and any
    ''' non-success result ends the list.
    ''' </summary>
    Public Shared Function doFuncListSimpleWhenSuccess(
    ParamArray pNextHandler As Func(Of SuccessFailResult, SuccessFailResult)()
    ) As SuccessFailResult

        If pNextHandler Is Nothing OrElse pNextHandler.Length <= 0 Then
            Return mDoNothingResult
        End If

        Dim lResult As SuccessFailResult = mDoNothingResult
        For i% = 0 To pNextHandler.Length - 1
            Dim iFunc As Func(Of SuccessFailResult, SuccessFailResult) = pNextHandler(i)
            If iFunc Is Nothing Then
                Continue For
            End If

            lResult = iFunc.Invoke(lResult)
            If lResult.mResult <> EMSuccessFail.resultSuccess Then
                Return lResult
            End If
        Next

        Return lResult
    End Function

    ''' <summary>
    ''' pPrevResult must not be Nothing, because its mResult is read at once. When the success
    ''' handler's result is not success and a fail handler exists, the fail handler's result
    ''' replaces it. With no matching handler, pPrevResult is returned unchanged.
    ''' </summary>
    Public Shared Function FuncThenFunc(
    pPrevResult As SuccessFailResult,
    pSuccessHandler As Func(Of SuccessFailResult),
    pFailHandler As Func(Of SuccessFailResult)
    ) As SuccessFailResult

        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then
            If pSuccessHandler IsNot Nothing Then
                Dim lRetReault As SuccessFailResult = pSuccessHandler()

                If lRetReault.mResult <> EMSuccessFail.resultSuccess Then
                    If pFailHandler IsNot Nothing Then
                        Return pFailHandler()
                    End If
                End If

                Return lRetReault
            End If
        ElseIf pPrevResult.mResult <> EMSuccessFail.resultSuccess Then
            If pFailHandler IsNot Nothing Then
                Return pFailHandler()
            End If
        End If

        Return pPrevResult
    End Function

    Public Shared Function FuncThenFunc(
    pPrevResult As SuccessFailResult,
    pSuccessHandler As Func(Of SuccessFailResult)
    ) As SuccessFailResult

        ' With no fail handler, a failed pPrevResult and a failing success-handler result both
        ' come back as they are.
        Return FuncThenFunc(pPrevResult, pSuccessHandler, Nothing)
    End Function

    ''' <summary>
    ''' Runs pSuccessHandler when pPrevResult succeeded and gives pPrevResult back. A result that is
    ''' Nothing or did nothing counts as pNothingAs says (AsSuccess runs the handler and gives success).
    ''' </summary>
    Public Shared Function FuncThenAct(pPrevResult As SuccessFailResult, pSuccessHandler As Action, pNothingAs As EMNothingAs) As SuccessFailResult
        ' A Nothing or do-nothing input is resolved first. emTrue swaps in the shared success
        ' instance, so the handler runs and that instance is returned. emFalse returns the shared
        ' fail instance without running the handler. Any other value returns the input, or the
        ' shared do-nothing instance when the input is Nothing.
        If pPrevResult Is Nothing OrElse pPrevResult.mResult = EMSuccessFail.resultDoNothing Then
            If pNothingAs = EMNothingAs.emTrue Then
                pPrevResult = mSuccessResult
            ElseIf pNothingAs = EMNothingAs.emFalse Then
                Return mFailResult
            Else
                Return If(pPrevResult, mDoNothingResult)
            End If
        End If
        If pPrevResult.mResult = EMSuccessFail.resultSuccess AndAlso pSuccessHandler IsNot Nothing Then pSuccessHandler()
        Return pPrevResult
    End Function

    <Obsolete("使用doFunList*代替")>
    Public Shared Function FuncThenFuncWithValue(Of T1)(
    pPrevResult As SuccessFailResult,
    pSuccessHandler As Func(Of T1, SuccessFailResult),
    pFailHandler As Func(Of SuccessFailResult),
    pValue1 As T1
    ) As SuccessFailResult

        ' Same branching as FuncThenFunc, with pValue1 passed to the success handler.
        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then
            If pSuccessHandler IsNot Nothing Then
                Dim lRetResult As SuccessFailResult = pSuccessHandler(pValue1)

                If lRetResult.mResult <> EMSuccessFail.resultSuccess Then
                    If pFailHandler IsNot Nothing Then
                        Return pFailHandler()
                    End If
                End If

                Return lRetResult
            End If
        ElseIf pPrevResult.mResult <> EMSuccessFail.resultSuccess Then
            If pFailHandler IsNot Nothing Then
                Return pFailHandler()
            End If
        End If

        Return pPrevResult
    End Function

    ''' <summary>
    ''' Here the fail handler receives the failing result: the success handler's result on the first
    ''' path, pPrevResult on the second. It can therefore inspect or wrap that result.
    ''' </summary>
    <Obsolete("使用doFunList*代替")>
    Public Shared Function FuncThenFuncWithValue2(Of T1)(
    pPrevResult As SuccessFailResult,
    pSuccessHandler As Func(Of T1, SuccessFailResult),
    pFailHandler As Func(Of SuccessFailResult, SuccessFailResult),
    pValue1 As T1
    ) As SuccessFailResult

        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then
            If pSuccessHandler IsNot Nothing Then
                Dim lRetResult As SuccessFailResult = pSuccessHandler(pValue1)

                If lRetResult.mResult <> EMSuccessFail.resultSuccess Then
                    If pFailHandler IsNot Nothing Then
                        Return pFailHandler(lRetResult)
                    End If
                End If

                Return lRetResult
            End If
        ElseIf pPrevResult.mResult <> EMSuccessFail.resultSuccess Then
            If pFailHandler IsNot Nothing Then
                Return pFailHandler(pPrevResult)
            End If
        End If

        Return pPrevResult
    End Function

    <Obsolete("使用doFunList*代替")>
    Public Shared Function FuncThenFuncWithValue(Of T1)(
    pPrevResult As SuccessFailResult,
    pSuccessHandler As Func(Of T1, SuccessFailResult),
    pValue1 As T1
    ) As SuccessFailResult

        ' Passes no fail handler, so a successful pPrevResult yields the handler's result and any
        ' other pPrevResult is returned as is.
        Return FuncThenFuncWithValue2(Of T1)(pPrevResult, pSuccessHandler, Nothing, pValue1)
    End Function

    <Obsolete("使用doFunList*代替")>
    Public Shared Function FuncThenFuncWithMsgBox(
    pPrevResult As SuccessFailResult,
    pSuccessHandler As Func(Of SuccessFailResult),
    pFailHandler As Func(Of SuccessFailResult)
    ) As SuccessFailResult

        ' Same branching as FuncThenFunc, except for the message box path below.
        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then
            If pSuccessHandler IsNot Nothing Then
                Dim lRetResult As SuccessFailResult = pSuccessHandler()

                If lRetResult.mResult <> EMSuccessFail.resultSuccess Then
                    If pFailHandler IsNot Nothing Then
                        Return pFailHandler()
                    End If
                End If

                Return lRetResult
            End If
        ElseIf pPrevResult.mResult <> EMSuccessFail.resultSuccess Then
            If pFailHandler IsNot Nothing Then
                Return pFailHandler()
            ElseIf Not pPrevResult.mMsgShowed Then
                ' A do-nothing pPrevResult also reaches this box, because any non-success counts.
                MsgBox(pPrevResult.mInfo, vbOKOnly, My.Application.Info.Title)
                pPrevResult.mMsgShowed = True
            End If
        End If

        Return pPrevResult
    End Function

    <Obsolete("使用doFunList*代替")>
    Public Shared Function FuncThenFuncWithValueAndMsgBox(Of T1)(
    pPrevResult As SuccessFailResult,
    pSuccessHandler As Func(Of T1, SuccessFailResult),
    pFailHandler As Func(Of SuccessFailResult),
    pValue1 As T1
    ) As SuccessFailResult

        ' Unlike FuncThenFuncWithMsgBox, the success handler's result is returned directly and
        ' never routed to the fail handler.
        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then
            If pSuccessHandler IsNot Nothing Then
                Return pSuccessHandler(pValue1)
            End If
        ElseIf pPrevResult.mResult <> EMSuccessFail.resultSuccess Then
            If pFailHandler IsNot Nothing Then
                Return pFailHandler()
            ElseIf Not pPrevResult.mMsgShowed Then
                MsgBox(pPrevResult.mInfo, vbOKOnly, My.Application.Info.Title)
                pPrevResult.mMsgShowed = True
            End If
        End If

        Return pPrevResult
    End Function

    Public Shared Function FuncThenAct(
    pPrevResult As SuccessFailResult, pSuccessHandler As Action
    ) As SuccessFailResult

        ' The typed Nothing selects the overload taking two Action handlers rather than the one
        ' taking EMNothingAs.
        Return FuncThenAct(pPrevResult, pSuccessHandler, CType(Nothing, Action))
    End Function

    Public Shared Function FuncThenAct(
    pPrevResult As SuccessFailResult, pSuccessHandler As Action(Of SuccessFailResult)
    ) As SuccessFailResult

        ' The handler type selects the overload taking Action(Of SuccessFailResult), so the fail
        ' side does nothing.
        Return FuncThenAct(pPrevResult, pSuccessHandler, Nothing)
    End Function


    Public Shared Function FuncThenAct(
    pPrevResult As SuccessFailResult, pSuccessHandler As Action, pFailHandler As Action
    ) As SuccessFailResult

        ' The base method returns its own result type, so the value is converted back with CType.
        ' That conversion throws if the returned object is not this derived type.
        Return CType(SuccessFailResult(Of Integer).FuncThenAct(pPrevResult, pSuccessHandler, pFailHandler), SuccessFailResult)
    End Function

    ''' <summary>
    ''' Both handlers receive pPrevResult itself, and at most one of them runs. pPrevResult is
    ''' returned unchanged either way, and a do-nothing result counts as failure.
    ''' </summary>
    Public Shared Function FuncThenAct(
    pPrevResult As SuccessFailResult, pSuccessHandler As Action(Of SuccessFailResult),
    pFailHandler As Action(Of SuccessFailResult)
    ) As SuccessFailResult

        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then
            If pSuccessHandler IsNot Nothing Then
                Call pSuccessHandler(pPrevResult)
            End If
        ElseIf pPrevResult.mResult <> EMSuccessFail.resultSuccess Then
            If pFailHandler IsNot Nothing Then
                Call pFailHandler(pPrevResult)
            End If
        End If

        Return pPrevResult
    End Function

    <Obsolete("使用doFunList*代替")>
    Public Shared Function FuncThenActWithValue(Of T1)(
    pPrevResult As SuccessFailResult,
    pSuccessHandler As Action(Of T1),
    pFailHandler As Action,
    pValue1 As T1
    ) As SuccessFailResult

        ' Delegates to the base, then converts the result back with CType, as the overload above
        ' does.
        Return CType(SuccessFailResult(Of Integer).FuncThenActWithValue(Of T1)(pPrevResult, pSuccessHandler, pFailHandler, pValue1), SuccessFailResult)
    End Function


    #End Region


    ''' <summary>
    ''' Alias for mSuccess, so it follows the same reuse rule and returns the same instance.
    ''' </summary>
    Public Shared ReadOnly Property mSuccessResult As SuccessFailResult
        Get
            Return mSuccess
        End Get
    End Property

    ''' <summary>
    ''' mInfo, mResult and mStatus are checked before the shared instance is reused. Changes to
    ''' other members of the shared instance carry over to every later caller.
    ''' </summary>
    Public Shared ReadOnly Property mSuccess As SuccessFailResult
        Get
            ' A replacement only updates the shared field. Callers still holding the old instance
            ' keep the changed object.
            If Not String.IsNullOrEmpty(_SuccessResult.mInfo) OrElse _SuccessResult.mResult <> EMSuccessFail.resultSuccess OrElse _SuccessResult.mStatus <> 0 Then
                _SuccessResult = New SuccessFailResult(EMSuccessFail.resultSuccess, String.Empty)
            End If

            Return _SuccessResult
        End Get
    End Property

    ''' <summary>
    ''' Alias for mFail.
    ''' </summary>
    Public Shared ReadOnly Property mFailResult As SuccessFailResult
        Get
            Return mFail
        End Get
    End Property

    Public Shared ReadOnly Property mFail As SuccessFailResult
        Get
            ' Same reuse rule as mSuccess, with resultFail as the expected kind.
            If Not String.IsNullOrEmpty(_FailResult.mInfo) OrElse _FailResult.mResult <> EMSuccessFail.resultFail OrElse _FailResult.mStatus <> 0 Then
                _FailResult = New SuccessFailResult(EMSuccessFail.resultFail, String.Empty)
            End If

            Return _FailResult
        End Get
    End Property

    ''' <summary>
    ''' Alias for mDoNothing.
    ''' </summary>
    Public Shared ReadOnly Property mDoNothingResult As SuccessFailResult
        Get
            Return mDoNothing
        End Get
    End Property


    Public Shared ReadOnly Property mDoNothing As SuccessFailResult
        Get
            ' Same reuse rule as mSuccess, with resultDoNothing as the expected kind.
            If Not String.IsNullOrEmpty(_DoNothingResult.mInfo) OrElse _DoNothingResult.mResult <> EMSuccessFail.resultDoNothing OrElse _DoNothingResult.mStatus <> 0 Then
                _DoNothingResult = New SuccessFailResult(EMSuccessFail.resultDoNothing, String.Empty)
            End If

            Return _DoNothingResult
        End Get
    End Property

    ''' <summary>
    ''' Builds a new do-nothing result carrying pInfo, exactly as createDoNothingResult and
    ''' createDoNothing do.
    ''' </summary>
    Public Shared Function nothingWRFailedWD(pInfo As String) As SuccessFailResult
        Return New SuccessFailResult(EMSuccessFail.resultDoNothing, pInfo)
    End Function

    Public Shared Function createDoNothingResult(pInfo As String) As SuccessFailResult
        Return New SuccessFailResult(EMSuccessFail.resultDoNothing, pInfo)
    End Function

    Public Shared Function createDoNothing(pInfo As String) As SuccessFailResult
        Return New SuccessFailResult(EMSuccessFail.resultDoNothing, pInfo)
    End Function

    ''' <summary>
    ''' Stores the next-step value in mStatus. Because the value is set on a fresh instance, the
    ''' shared instances are left unaffected.
    ''' </summary>
    Public Shared Function createDoNothingResult(pNext As EMNextStep) As SuccessFailResult
        Dim lResult As New SuccessFailResult(EMSuccessFail.resultDoNothing)
        lResult.mStatus = pNext

        Return lResult
    End Function

    Public Shared Function createFailResult(pInfo As String) As SuccessFailResult
        Return New SuccessFailResult(EMSuccessFail.resultFail, pInfo)
    End Function

    Public Shared Function createFail(pInfo As String) As SuccessFailResult
        Return New SuccessFailResult(EMSuccessFail.resultFail, pInfo)
    End Function


    ''' <summary>
    ''' Returns a fresh do-nothing result carrying the callback in mCallBack, typed as Object.
    ''' </summary>
    Public Shared Function createThreadResult(pCallBack As System.Threading.ParameterizedThreadStart) As Object
        Dim lResult As New SuccessFailResult(EMSuccessFail.resultDoNothing)
        lResult.mCallBack = pCallBack

        Return lResult
    End Function

    ''' <summary>
    ''' A Nothing exception gives the shared fail instance. Otherwise the exception's message
    ''' becomes mInfo and the exception is kept in mException.
    ''' </summary>
    Public Shared Function createFailResult(pException As Exception) As SuccessFailResult
        If pException Is Nothing Then
            Return mFailResult
        End If

        Dim lResult As New SuccessFailResult(EMSuccessFail.resultFail, pException.Message)
        lResult.mException = pException
        Return lResult
    End Function

    ''' <summary>
    ''' Without an exception, this falls back to a plain fail result with pInfo. With one, mInfo
    ''' keeps pInfo alone and the exception's message is not added.
    ''' </summary>
    Public Shared Function createFailResult(pInfo As String, pException As Exception) As SuccessFailResult
        If pException Is Nothing Then
            Return createFailResult(pInfo)
        End If

        Dim lResult As New SuccessFailResult(EMSuccessFail.resultFail, pInfo)
        lResult.mException = pException
        Return lResult
    End Function

    ''' <summary>
    ''' Behaves the same as createFailResult(pInfo, pException).
    ''' </summary>
    Public Shared Function createFail(pInfo As String, pException As Exception) As SuccessFailResult
        If pException Is Nothing Then
            Return createFailResult(pInfo)
        End If

        Dim lResult As New SuccessFailResult(EMSuccessFail.resultFail, pInfo)
        lResult.mException = pException
        Return lResult
    End Function

    ''' <summary>
    ''' Joins both texts with a colon. Example: pInfo "Save" with exception message "Disk full"
    ''' gives mInfo "Save:Disk full". A Nothing exception leaves pInfo unchanged.
    ''' </summary>
    Public Shared Function createFailResultAutoConcat(pInfo As String, pException As Exception) As SuccessFailResult
        If pException Is Nothing Then
            Return createFailResult(pInfo)
        End If

        Dim lResult As New SuccessFailResult(EMSuccessFail.resultFail, pInfo & ":" & pException.Message)
        lResult.mException = pException
        Return lResult
    End Function

    ''' <summary>
    ''' Behaves the same as createFailResultAutoConcat.
    ''' </summary>
    Public Shared Function createExceptionFail(pInfo As String, pException As Exception) As SuccessFailResult
        If pException Is Nothing Then
            Return createFailResult(pInfo)
        End If

        Dim lResult As New SuccessFailResult(EMSuccessFail.resultFail, pInfo & ":" & pException.Message)
        lResult.mException = pException
        Return lResult
    End Function

    Public Shared Function createSuccessResult(pInfo As String) As SuccessFailResult
        Return New SuccessFailResult(EMSuccessFail.resultSuccess, pInfo)
    End Function

    Public Shared Function createSuccess(pInfo As String) As SuccessFailResult
        Return New SuccessFailResult(EMSuccessFail.resultSuccess, pInfo)
    End Function

    ''' <summary>
    ''' Fresh success instance with both info and next-step status set. The shared success instance
    ''' is never changed here.
    ''' </summary>
    Public Shared Function createSuccessResult(pInfo As String, pNext As EMNextStep) As SuccessFailResult
        Dim lResult As New SuccessFailResult(EMSuccessFail.resultSuccess, pInfo)
        lResult.mStatus = pNext

        Return lResult
    End Function

    Public Shared Function createSuccess(pInfo As String, pNext As EMNextStep) As SuccessFailResult
        Dim lResult As New SuccessFailResult(EMSuccessFail.resultSuccess, pInfo)
        lResult.mStatus = pNext

        Return lResult
    End Function


    Public Shared Function createSuccessResult(pNext As EMNextStep) As SuccessFailResult
        Dim lResult As New SuccessFailResult(EMSuccessFail.resultSuccess)
        lResult.mStatus = pNext

        Return lResult
    End Function

    ''' <summary>
    ''' pResult is passed through unchecked, so any EMSuccessFail value is accepted, including
    ''' success.
    ''' </summary>
    Public Shared Function createNotOKResult(pResult As EMSuccessFail, pInfo As String) As SuccessFailResult
        Return New SuccessFailResult(pResult, pInfo)
    End Function

    Public Shared Function createSuccess(pNext As EMNextStep) As SuccessFailResult
        Dim lResult As New SuccessFailResult(EMSuccessFail.resultSuccess)
        lResult.mStatus = pNext

        Return lResult
    End Function

    ''' <summary>
    ''' Stores pValue in mValue, the Integer payload from the generic base.
    ''' </summary>
    Public Shared Function createSuccess(pValue As Integer) As SuccessFailResult
        Dim lResult As New SuccessFailResult(EMSuccessFail.resultSuccess)
        lResult.mValue = pValue

        Return lResult
    End Function

    ''' <summary>
    ''' Fresh fail result whose only detail is the next-step value in mStatus.
    ''' </summary>
    Public Shared Function createFail(pNext As EMNextStep) As SuccessFailResult
        Dim lResult As New SuccessFailResult(EMSuccessFail.resultFail)
        lResult.mStatus = pNext

        Return lResult
    End Function


    ''' <summary>
    ''' Returns the first failed item itself, skipping Nothing entries. Otherwise it returns the
    ''' shared success instance, even when every item did nothing or was Nothing. Example: [success,
    ''' Nothing, do-nothing] gives mSuccess.
    ''' </summary>
    Public Shared Function filtrateFailResult(
    pResultArray As IList(Of SuccessFailResult)
    ) As SuccessFailResult

        If pResultArray Is Nothing OrElse pResultArray.Count <= 0 Then
            Return mDoNothingResult
        End If

        For Each iItem In pResultArray
            If iItem Is Nothing Then
                Continue For
            End If

            If iItem.mResult = EMSuccessFail.resultFail Then
                Return iItem
            End If
        Next

        Return mSuccess
    End Function

    ''' <summary>
    ''' Array form with the same rule. An empty or Nothing array gives the shared do-nothing
    ''' instance.
    ''' </summary>
    Public Shared Function filtrateFailResult(ParamArray pResultArray As SuccessFailResult()) As SuccessFailResult
        If pResultArray Is Nothing OrElse pResultArray.Length <= 0 Then
            Return mDoNothingResult
        End If

        For Each iItem In pResultArray
            If iItem Is Nothing Then
                Continue For
            End If

            If iItem.mResult = EMSuccessFail.resultFail Then
                Return iItem
            End If
        Next

        Return mSuccess
    End Function

    ''' <summary>
    ''' Precedence is fail, then success, then do-nothing. A failed item is returned itself, but a
    ''' success is reported through the shared instance. Example: [do-nothing, success] gives
    ''' mSuccess, not the item.
    ''' </summary>
    Public Shared Function filtrateFailOrSuccessResult(ParamArray pResultArray As SuccessFailResult()) As SuccessFailResult
        If pResultArray Is Nothing OrElse pResultArray.Length <= 0 Then
            Return mDoNothingResult
        End If

        Dim lHaveSuccess As Boolean
        For Each iItem In pResultArray
            If iItem.mResult = EMSuccessFail.resultFail Then
                Return iItem
            End If

            If iItem.mResult = EMSuccessFail.resultSuccess Then
                lHaveSuccess = True
            End If
        Next

        If lHaveSuccess Then
            Return mSuccess
        End If

        Return mDoNothing
    End Function

    ''' <summary>
    ''' Precedence is fail, then do-nothing, then success. The flag is set by do-nothing items.
    ''' Example: [success, do-nothing] gives mDoNothing, and an all-success list gives mSuccess. An
    ''' empty input also gives do-nothing.
    ''' </summary>
    Public Shared Function filtrateFailOrNothingResult(ParamArray pResultArray As SuccessFailResult()) As SuccessFailResult
        If pResultArray Is Nothing OrElse pResultArray.Length <= 0 Then
            Return mDoNothing
        End If

        Dim lHaveSuccess As Boolean
        For Each iItem In pResultArray
            If iItem.mResult = EMSuccessFail.resultFail Then
                Return iItem
            End If

            If iItem.mResult = EMSuccessFail.resultDoNothing Then
                lHaveSuccess = True
            End If
        Next

        If lHaveSuccess Then
            Return mDoNothing
        End If

        Return mSuccess
    End Function


    ''' <summary>
    ''' Precedence is success, then fail, then do-nothing. The first success item is returned even
    ''' if a failure came before it. Example: [fail, success] gives that success item.
    ''' </summary>
    Public Shared Function filtrateSuccessResult(ParamArray pResultArray As SuccessFailResult()) As SuccessFailResult
        If pResultArray Is Nothing OrElse pResultArray.Length <= 0 Then
            Return mDoNothingResult
        End If

        Dim lHaveFail As Boolean
        For Each iItem In pResultArray
            If iItem.mResult = EMSuccessFail.resultSuccess Then
                Return iItem
            End If

            If iItem.mResult = EMSuccessFail.resultFail Then
                lHaveFail = True
            End If
        Next

        If lHaveFail Then
            Return mFail
        End If

        Return mDoNothing
    End Function

    ''' <summary>
    ''' Folds mSubItems into this result, with success winning. Once any sub-item succeeds, this
    ''' result stays success. A failure is copied only while no success has been seen, and mInfo
    ''' keeps whatever failure text was copied earlier. Example: starting from do-nothing, [fail
    ''' "A", success, fail "B"] ends as success with mInfo "A". Do-nothing sub-items change only the
    ''' text.
    ''' </summary>
    Public Sub collectSubItemListForSuccess()
        ' With no sub-items, mResult and the info text stay exactly as they were.
        If mSubItems.Count <= 0 Then
            Return
        End If

        Dim lSubItemInfo As New StringBuilder
        For Each iItem As SuccessFailResult In mSubItems
            ' Each sub-item contributes one line: its mSubListInfo when present, else its mInfo,
            ' else nothing.
            If Not String.IsNullOrEmpty(iItem.mSubListInfo) Then
                lSubItemInfo.AppendLine(iItem.mSubListInfo)
            ElseIf Not String.IsNullOrEmpty(iItem.mInfo) Then
                lSubItemInfo.AppendLine(iItem.mInfo)
            End If

            If iItem.mResult = EMSuccessFail.resultSuccess Then
                If mResult <> EMSuccessFail.resultSuccess Then
                    mResult = EMSuccessFail.resultSuccess
                End If
            ElseIf iItem.mResult = EMSuccessFail.resultFail Then
                If mResult <> EMSuccessFail.resultSuccess Then
                    mResult = EMSuccessFail.resultFail
                    mInfo = iItem.mInfo
                End If
            End If
        Next

        ' The collected lines go through appendSubListInfoLine as one block.
        appendSubListInfoLine(lSubItemInfo.ToString)
    End Sub

    ''' <summary>
    ''' Mirror of collectSubItemListForSuccess, with failure winning. The first failing sub-item's
    ''' mInfo is copied, because later failures find mResult already failed. Example: [success, fail
    ''' "X", fail "Y"] ends as fail with mInfo "X". If this result had already failed beforehand,
    ''' its mInfo is never overwritten.
    ''' </summary>
    Public Sub collectSubItemListForFail()
        If mSubItems.Count <= 0 Then
            Return
        End If

        Dim lSubItemInfo As New StringBuilder
        For Each iItem As SuccessFailResult In mSubItems
            If Not String.IsNullOrEmpty(iItem.mSubListInfo) Then
                lSubItemInfo.AppendLine(iItem.mSubListInfo)
            ElseIf Not String.IsNullOrEmpty(iItem.mInfo) Then
                lSubItemInfo.AppendLine(iItem.mInfo)
            End If

            If iItem.mResult = EMSuccessFail.resultFail Then
                If mResult <> EMSuccessFail.resultFail Then
                    mResult = EMSuccessFail.resultFail
                    mInfo = iItem.mInfo
                End If
            ElseIf iItem.mResult = EMSuccessFail.resultSuccess Then
                ' A success only applies while no failure has been recorded, so it cannot undo an
                ' earlier fail.
                If mResult <> EMSuccessFail.resultFail Then
                    mResult = EMSuccessFail.resultSuccess
                End If
            End If
        Next

        appendSubListInfoLine(lSubItemInfo.ToString)
    End Sub
End Class
End Namespace

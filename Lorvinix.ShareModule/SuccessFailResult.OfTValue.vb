' Represents an operation's outcome as a success, fail or do-nothing code, together with a
' message, a next-step status, an optional exception and a value of type TValue, and provides ways
' to build, chain, filter and convert such results. Factory methods either create fresh instances
' or hand out shared default instances, and the shared getters rebuild a default once its message,
' code or status has been changed. The doFuncList* and FuncThen* methods run delegates in order
' and use each returned mResult to decide whether to go on. The filtrate* methods reduce a list to
' one result. The conversion methods copy code, message, status and exception into the other
' result types, mapping the code wherever those types use a different enum.
Option Explicit On
Option Infer On

Imports Lorvinix.Contracts.Share
Imports Newtonsoft.Json

Namespace Lorvinix.ShareModule

''' <summary>
''' 成功失败结果实现类
''' </summary>
''' <typeparam name="TValue">传送数据类型</typeparam>
<JsonObject(MemberSerialization.OptIn)>
<Serializable()>
Public Class SuccessFailResult(Of TValue)
    Inherits InfoResultBase(Of EMSuccessFail, EMNextStep, TValue)
    Implements ISuccessFailResult(Of TValue)

#Region "SuccessFailResult(Of TValue)实例"
    ''' <summary>
    ''' Each constructed type, such as SuccessFailResult(Of Integer) and SuccessFailResult(Of
    ''' String), holds its own copy of these three shared defaults, each built with an empty message
    ''' and no value set here. The getters below can replace a field, so a reference taken earlier
    ''' may point to an instance that is no longer handed out.
    ''' </summary>
    Private Shared _SuccessResult As New SuccessFailResult(Of TValue)(EMSuccessFail.resultSuccess, String.Empty)
    Private Shared _FailResult As New SuccessFailResult(Of TValue)(EMSuccessFail.resultFail, String.Empty)
    Private Shared _DoNothingResult As New SuccessFailResult(Of TValue)(EMSuccessFail.resultDoNothing, String.Empty)
    Public Shared ReadOnly Property mSuccessResult As SuccessFailResult(Of TValue)
        Get
            ' Every caller gets this same shared instance. A non-empty mInfo, a changed mResult or a
            ' set mStatus makes the getter build a fresh one, so what a caller wrote into the shared
            ' result is not handed to the next reader. Changes to mValue are not checked here.
            If Not String.IsNullOrEmpty(_SuccessResult.mInfo) OrElse _SuccessResult.mResult <> EMSuccessFail.resultSuccess OrElse _SuccessResult.mStatus <> 0 Then
                _SuccessResult = New SuccessFailResult(Of TValue)(EMSuccessFail.resultSuccess, String.Empty)
            End If

            Return _SuccessResult
        End Get
    End Property
    ''' <summary>
    ''' Reads and replaces the same _SuccessResult field with the same check as mSuccessResult, so
    ''' the two properties hand out one shared instance.
    ''' </summary>
    Public Shared ReadOnly Property mSuccess As SuccessFailResult(Of TValue)
        Get
            If Not String.IsNullOrEmpty(_SuccessResult.mInfo) OrElse _SuccessResult.mResult <> EMSuccessFail.resultSuccess OrElse _SuccessResult.mStatus <> 0 Then
                _SuccessResult = New SuccessFailResult(Of TValue)(EMSuccessFail.resultSuccess, String.Empty)
            End If

            Return _SuccessResult
        End Get
    End Property
    ''' <summary>
    ''' Works like the success getter but for the fail code, so writing a message into the returned
    ''' instance makes the next read build a new empty fail result.
    ''' </summary>
    Public Shared ReadOnly Property mFailResult As SuccessFailResult(Of TValue)
        Get
            If Not String.IsNullOrEmpty(_FailResult.mInfo) OrElse _FailResult.mResult <> EMSuccessFail.resultFail OrElse _FailResult.mStatus <> 0 Then
                _FailResult = New SuccessFailResult(Of TValue)(EMSuccessFail.resultFail, String.Empty)
            End If

            Return _FailResult
        End Get
    End Property
    Public Shared ReadOnly Property mDoNothingResult As SuccessFailResult(Of TValue)
        Get
            If Not String.IsNullOrEmpty(_DoNothingResult.mInfo) OrElse _DoNothingResult.mResult <> EMSuccessFail.resultDoNothing OrElse _DoNothingResult.mStatus <> 0 Then
                _DoNothingResult = New SuccessFailResult(Of TValue)(EMSuccessFail.resultDoNothing, String.Empty)
            End If

            Return _DoNothingResult
        End Get
    End Property
    ''' <summary>
    ''' Shares _DoNothingResult and its rebuild check with mDoNothingResult, so both names return
    ''' the same object.
    ''' </summary>
    Public Shared ReadOnly Property mDoNothing As SuccessFailResult(Of TValue)
        Get
            If Not String.IsNullOrEmpty(_DoNothingResult.mInfo) OrElse _DoNothingResult.mResult <> EMSuccessFail.resultDoNothing OrElse _DoNothingResult.mStatus <> 0 Then
                _DoNothingResult = New SuccessFailResult(Of TValue)(EMSuccessFail.resultDoNothing, String.Empty)
            End If

            Return _DoNothingResult
        End Get
    End Property
#End Region

#Region "构造函数"
    ''' <summary>
    ''' Leaves code, message, status and value as the base type initialises them.
    ''' </summary>
    Public Sub New()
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
    ''' The base overload used here takes only code and message, so the value is assigned after it
    ''' returns.
    ''' </summary>
    Public Sub New(ByVal pResult As EMSuccessFail, ByVal pInfo As String, ByVal pValue As TValue)
        MyBase.New(pResult, pInfo)
        mValue = pValue
    End Sub
    ''' <summary>
    ''' Status and value are written after the base call, which sets only the code. The message
    ''' stays as the base leaves it.
    ''' </summary>
    Public Sub New(ByVal pResult As EMSuccessFail, ByVal pStatus As EMNextStep, ByVal pValue As TValue)
        MyBase.New(pResult)
        mStatus = pStatus
        mValue = pValue
    End Sub
#End Region

    ''' <summary>
    ''' Builds a new instance on every call. Unlike mDoNothingResult, the caller owns it and can
    ''' change it without affecting the shared default.
    ''' </summary>
    Public Overloads Shared Function createDoNothingResult(ByVal pInfo As String) As SuccessFailResult(Of TValue)
        Return New SuccessFailResult(Of TValue)(EMSuccessFail.resultDoNothing, pInfo)
    End Function
    Public Overloads Shared Function createDoNothing(ByVal pInfo As String) As SuccessFailResult(Of TValue)
        Return createDoNothingResult(pInfo)
    End Function
    ''' <summary>
    ''' Returns a new empty-message instance rather than the shared default, so later writes by the
    ''' caller stay local to it.
    ''' </summary>
    Public Overloads Shared Function createDoNothing() As SuccessFailResult(Of TValue)
        Return createDoNothingResult(String.Empty)
    End Function
    ''' <summary>
    ''' Takes the value before the message, which is the reverse of the three-argument constructor
    ''' it calls.
    ''' </summary>
    Public Overloads Shared Function createDoNothing(ByVal pValue As TValue, ByVal pInfo As String) As SuccessFailResult(Of TValue)
        Return New SuccessFailResult(Of TValue)(EMSuccessFail.resultDoNothing, pInfo, pValue)
    End Function

    Public Overloads Shared Function createFailResult(ByVal pInfo As String) As SuccessFailResult(Of TValue)
        Return New SuccessFailResult(Of TValue)(EMSuccessFail.resultFail, pInfo)
    End Function
    Public Overloads Shared Function createFail(ByVal pInfo As String) As SuccessFailResult(Of TValue)
        Return createFailResult(pInfo)
    End Function

    ''' <summary>
    ''' The exception's Message becomes mInfo and the exception itself is attached through the
    ''' object initializer after construction. A Nothing exception returns the shared fail default,
    ''' not a new object.
    ''' </summary>
    Public Overloads Shared Function createFailResult(ByVal pException As Exception) As SuccessFailResult(Of TValue)
        If pException IsNot Nothing Then
            Return New SuccessFailResult(Of TValue)(EMSuccessFail.resultFail, pException.Message) With {.mException = pException}
        Else
            Return mFailResult
        End If
    End Function
    Public Overloads Shared Function createFail(ByVal pException As Exception) As SuccessFailResult(Of TValue)
        Return createFailResult(pException)
    End Function

    ''' <summary>
    ''' This overload, and createFail and createExceptionFail with the same parameters, all delegate
    ''' to createFailResultAutoConcat, so they build identical results.
    ''' </summary>
    Public Overloads Shared Function createFailResult(ByVal pInfo As String, ByVal pException As Exception) As SuccessFailResult(Of TValue)
        Return createFailResultAutoConcat(pInfo, pException)
    End Function
    Public Overloads Shared Function createFail(ByVal pInfo As String, ByVal pException As Exception) As SuccessFailResult(Of TValue)
        Return createFailResultAutoConcat(pInfo, pException)
    End Function
    Public Overloads Shared Function createExceptionFail(ByVal pInfo As String, ByVal pException As Exception) As SuccessFailResult(Of TValue)
        Return createFailResultAutoConcat(pInfo, pException)
    End Function
    ''' <summary>
    ''' Joins the caller's text and the exception message with a colon. For example, "Save" with an
    ''' exception whose Message is "Disk full" gives mInfo "Save:Disk full". A Nothing pInfo
    ''' concatenates as an empty string and gives ":Disk full". A Nothing exception yields a plain
    ''' fail result carrying only pInfo.
    ''' </summary>
    Public Overloads Shared Function createFailResultAutoConcat(ByVal pInfo As String, ByVal pException As Exception) As SuccessFailResult(Of TValue)
        If pException IsNot Nothing Then
            Return New SuccessFailResult(Of TValue)(EMSuccessFail.resultFail, pInfo & ":" & pException.Message) With {.mException = pException}
        Else
            Return createFailResult(pInfo)
        End If
    End Function

    Public Overloads Shared Function createSuccessResult(ByVal pValue As TValue) As SuccessFailResult(Of TValue)
        Return New SuccessFailResult(Of TValue)(EMSuccessFail.resultSuccess, pValue)
    End Function
    Public Overloads Shared Function createSuccess(ByVal pValue As TValue) As SuccessFailResult(Of TValue)
        Return createSuccessResult(pValue)
    End Function

    ''' <summary>
    ''' The next-step status is applied through the object initializer after the value constructor
    ''' runs, because that constructor sets only code and value.
    ''' </summary>
    Public Overloads Shared Function createSuccessResult(ByVal pValue As TValue, ByVal pNext As EMNextStep) As SuccessFailResult(Of TValue)
        Return New SuccessFailResult(Of TValue)(EMSuccessFail.resultSuccess, pValue) With {.mStatus = pNext}
    End Function
    ''' <summary>
    ''' Builds the same result as createSuccessResult with the same two arguments, but repeats the
    ''' construction instead of calling it.
    ''' </summary>
    Public Overloads Shared Function createSuccess(ByVal pValue As TValue, ByVal pNext As EMNextStep) As SuccessFailResult(Of TValue)
        Return New SuccessFailResult(Of TValue)(EMSuccessFail.resultSuccess, pValue) With {.mStatus = pNext}
    End Function

#Region "SuccessFail操作(二级方法)"
    ''' <summary>
    ''' Returns this instance typed as SuccessFailResult(Of TValue), so a chained expression keeps
    ''' the generic type.
    ''' </summary>
    Public Overloads Function getSelf() As SuccessFailResult(Of TValue)
        Return Me
    End Function
    ''' <summary>
    ''' An empty or Nothing pInfo keeps the previous mInfo. For example, setFail() on a result whose
    ''' message is "loaded" leaves "loaded" in place while the code becomes fail. On the shared
    ''' success default, this code change makes the next mSuccessResult read build a new instance,
    ''' while the caller keeps the changed one.
    ''' </summary>
    Public Overloads Sub setSuccess(Optional ByVal pInfo As String = Nothing)
        mResult = EMSuccessFail.resultSuccess

        If Not String.IsNullOrEmpty(pInfo) Then
            mInfo = pInfo
        End If
    End Sub
    Public Overloads Sub setFail(Optional ByVal pInfo As String = Nothing)
        mResult = EMSuccessFail.resultFail

        If Not String.IsNullOrEmpty(pInfo) Then
            mInfo = pInfo
        End If
    End Sub
    Public Overloads Sub setNothing(Optional ByVal pInfo As String = Nothing)
        mResult = EMSuccessFail.resultDoNothing

        If Not String.IsNullOrEmpty(pInfo) Then
            mInfo = pInfo
        End If
    End Sub
#End Region

#Region "set状态 信息快速设置(二级方法)"
    ''' <summary>
    ''' Only the next-step status and, when given, the message change. mResult is left as it is, so
    ''' a failed result marked to continue stays failed.
    ''' </summary>
    Public Overloads Sub setStatusContinue(Optional ByVal pInfo As String = Nothing)
        setStatus(EMNextStep.nextContinue)
        If Not String.IsNullOrEmpty(pInfo) Then
            mInfo = pInfo
        End If
    End Sub
    Public Overloads Sub setStatusEnd(Optional ByVal pInfo As String = Nothing)
        setStatus(EMNextStep.nextEnd)
        If Not String.IsNullOrEmpty(pInfo) Then
            mInfo = pInfo
        End If
    End Sub
    Public Overloads Sub setStatusRetry(Optional ByVal pInfo As String = Nothing)
        setStatus(EMNextStep.nextRetry)
        If Not String.IsNullOrEmpty(pInfo) Then
            mInfo = pInfo
        End If
    End Sub

#End Region

#Region "doFuncList*"
    ''' <summary>
    ''' Handlers run in array order, and none of them sees the previous result. For example, with
    ''' handlers returning OK, DoNothing and OK, the DoNothing is returned and the third handler
    ''' never runs. A handler that returns Nothing throws when its mResult is read.
    ''' </summary>
    Public Shared Function doFuncListSimpleWhenSuccess(ByVal ParamArray pNextHandler() As Func(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        If pNextHandler IsNot Nothing AndAlso pNextHandler.Length > 0 Then
            Dim tmpResult As SuccessFailResult(Of TValue) = mDoNothingResult
            For i As Integer = 0 To pNextHandler.Length - 1
                Dim tmpHandler As Func(Of SuccessFailResult(Of TValue)) = pNextHandler(i)
                If tmpHandler IsNot Nothing Then
                    tmpResult = tmpHandler.Invoke()
                    ' This stops on anything other than resultSuccess, so a resultDoNothing from a
                    ' handler also ends the chain. Nothing entries are skipped. If every entry is
                    ' Nothing, the shared do-nothing result is returned.
                    If tmpResult.mResult <> EMSuccessFail.resultSuccess Then
                        Return tmpResult
                    End If
                End If
            Next
            Return tmpResult
        Else
            Return mDoNothingResult
        End If
    End Function
    ''' <summary>
    ''' The first non-Nothing handler receives the shared do-nothing default as its input, not a
    ''' success. Each later handler receives its predecessor's return. If a handler writes into that
    ''' first input, the next shared getter read replaces the default.
    ''' </summary>
    Public Shared Function doFuncListSimpleWhenSuccess(ByVal ParamArray pNextHandler() As Func(Of SuccessFailResult(Of TValue), SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        If pNextHandler IsNot Nothing AndAlso pNextHandler.Length > 0 Then
            Dim tmpResult As SuccessFailResult(Of TValue) = mDoNothingResult
            For i As Integer = 0 To pNextHandler.Length - 1
                Dim tmpHandler As Func(Of SuccessFailResult(Of TValue), SuccessFailResult(Of TValue)) = pNextHandler(i)
                If tmpHandler IsNot Nothing Then
                    tmpResult = tmpHandler.Invoke(tmpResult)
                    If tmpResult.mResult <> EMSuccessFail.resultSuccess Then
                        Return tmpResult
                    End If
                End If
            Next
            Return tmpResult
        Else
            Return mDoNothingResult
        End If
    End Function
    ''' <summary>
    ''' For example, handlers returning OK, DoNothing and Fail give the Fail, while OK followed by
    ''' DoNothing gives the DoNothing. The no-argument handlers cannot see what came before them.
    ''' </summary>
    Public Shared Function doFuncListSimpleWhenNotFailed(ByVal ParamArray pNextHandler() As Func(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        If pNextHandler IsNot Nothing AndAlso pNextHandler.Length > 0 Then
            Dim tmpResult As SuccessFailResult(Of TValue) = mDoNothingResult
            For i As Integer = 0 To pNextHandler.Length - 1
                Dim tmpHandler As Func(Of SuccessFailResult(Of TValue)) = pNextHandler(i)
                If tmpHandler IsNot Nothing Then
                    tmpResult = tmpHandler.Invoke()
                    ' Only resultFail stops the chain here. A resultDoNothing lets the next
                    ' handler run, and it is returned only if it comes from the last handler
                    ' reached.
                    If tmpResult.mResult = EMSuccessFail.resultFail Then
                        Return tmpResult
                    End If
                End If
            Next
            Return tmpResult
        Else
            Return mDoNothingResult
        End If
    End Function
    ''' <summary>
    ''' Each handler receives the result returned before it, and the first one receives the shared
    ''' do-nothing default. The chain ends with the first fail or after the last entry.
    ''' </summary>
    Public Shared Function doFuncListSimpleWhenNotFailed(ByVal ParamArray pHandlerList() As Func(Of SuccessFailResult(Of TValue), SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        If pHandlerList IsNot Nothing AndAlso pHandlerList.Length > 0 Then
            Dim tmpResult As SuccessFailResult(Of TValue) = mDoNothingResult
            For i As Integer = 0 To pHandlerList.Length - 1
                Dim tmpHandler As Func(Of SuccessFailResult(Of TValue), SuccessFailResult(Of TValue)) = pHandlerList(i)
                If tmpHandler IsNot Nothing Then
                    tmpResult = tmpHandler.Invoke(tmpResult)
                    If tmpResult.mResult = EMSuccessFail.resultFail Then
                        Return tmpResult
                    End If
                End If
            Next
            Return tmpResult
        Else
            Return mDoNothingResult
        End If
    End Function
    ''' <summary>
    ''' A Nothing pPrevResult gives the shared do-nothing default. A failed or do-nothing
    ''' pPrevResult, or a Nothing or empty handler list, comes back unchanged without any handler
    ''' running. Otherwise the first handler receives pPrevResult. For example, a successful
    ''' pPrevResult with handlers returning DoNothing and OK gives the OK.
    ''' </summary>
    Public Shared Function doFuncListBasic(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal ParamArray pNextHandler() As Func(Of SuccessFailResult(Of TValue), SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        If pPrevResult Is Nothing Then
            Return mDoNothingResult
        ElseIf pPrevResult.mResult = EMSuccessFail.resultSuccess AndAlso pNextHandler IsNot Nothing AndAlso pNextHandler.Length > 0 Then
            Dim tmpResult As SuccessFailResult(Of TValue) = pPrevResult
            For i As Integer = 0 To pNextHandler.Length - 1
                Dim tmpHandler As Func(Of SuccessFailResult(Of TValue), SuccessFailResult(Of TValue)) = pNextHandler(i)
                If tmpHandler IsNot Nothing Then
                    tmpResult = tmpHandler.Invoke(tmpResult)
                    ' Inside the chain only resultFail stops it, which is looser than the entry
                    ' check that requires resultSuccess. A do-nothing from one handler still passes on
                    ' to the next.
                    If tmpResult.mResult = EMSuccessFail.resultFail Then
                        Return tmpResult
                    End If
                End If
            Next
            ' When every entry was Nothing, tmpResult still holds pPrevResult, so that is what is
            ' returned.
            Return tmpResult
        Else
            Return pPrevResult
        End If
    End Function
    Public Shared Function doFuncListWithFailHandler(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pFailHandler As Func(Of SuccessFailResult(Of TValue), SuccessFailResult(Of TValue)), ByVal ParamArray pNextHandler() As Func(Of SuccessFailResult(Of TValue), SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        ' A Nothing pPrevResult comes back from doFuncListBasic as the shared do-nothing default,
        ' so the fail handler is handed that shared instance.
        Dim tmpResult As SuccessFailResult(Of TValue) = doFuncListBasic(pPrevResult, pNextHandler)
        ' The fail handler runs for any result that is not resultSuccess. That includes a do-nothing
        ' or failed pPrevResult returned without running the chain. The handler's own return value
        ' is discarded, and the chain's result is returned.
        If tmpResult.mResult <> EMSuccessFail.resultSuccess AndAlso pFailHandler IsNot Nothing Then
            pFailHandler.Invoke(tmpResult)
        End If
        Return tmpResult
    End Function
    ''' <summary>
    ''' A Sub lambda cannot convert to a Func, so a fail handler written as a Sub binds to this
    ''' Action overload instead.
    ''' </summary>
    Public Shared Function doFuncListWithFailHandler(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pFailHandler As Action(Of SuccessFailResult(Of TValue)), ByVal ParamArray pNextHandler() As Func(Of SuccessFailResult(Of TValue), SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        Dim tmpResult As SuccessFailResult(Of TValue) = doFuncListBasic(pPrevResult, pNextHandler)
        ' Same rule as the Func overload: the handler runs for any result that is not resultSuccess.
        If tmpResult.mResult <> EMSuccessFail.resultSuccess AndAlso pFailHandler IsNot Nothing Then
            pFailHandler.Invoke(tmpResult)
        End If
        Return tmpResult
    End Function
    ''' <summary>
    ''' The handlers here take no argument, so pPrevResult only gates entry to the chain. It is also
    ''' returned when every entry is Nothing.
    ''' </summary>
    Public Shared Function doFuncListBasic(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal ParamArray pNextHandler() As Func(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        If pPrevResult Is Nothing Then
            Return mDoNothingResult
        ElseIf pPrevResult.mResult = EMSuccessFail.resultSuccess AndAlso pNextHandler IsNot Nothing AndAlso pNextHandler.Length > 0 Then
            Dim tmpResult As SuccessFailResult(Of TValue) = pPrevResult
            For i As Integer = 0 To pNextHandler.Length - 1
                Dim tmpHandler As Func(Of SuccessFailResult(Of TValue)) = pNextHandler(i)
                If tmpHandler IsNot Nothing Then
                    tmpResult = tmpHandler.Invoke()
                    If tmpResult.mResult = EMSuccessFail.resultFail Then
                        Return tmpResult
                    End If
                End If
            Next
            Return tmpResult
        Else
            Return pPrevResult
        End If
    End Function
    ''' <summary>
    ''' Uses the no-argument chain with the same rule for running the fail handler. The Func
    ''' handler's return value is dropped here too.
    ''' </summary>
    Public Shared Function doFuncListWithFailHandler(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pFailHandler As Func(Of SuccessFailResult(Of TValue), SuccessFailResult(Of TValue)), ByVal ParamArray pNextHandler() As Func(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        Dim tmpResult As SuccessFailResult(Of TValue) = doFuncListBasic(pPrevResult, pNextHandler)
        If tmpResult.mResult <> EMSuccessFail.resultSuccess AndAlso pFailHandler IsNot Nothing Then
            pFailHandler.Invoke(tmpResult)
        End If
        Return tmpResult
    End Function
    ''' <summary>
    ''' Uses the no-argument chain with an Action fail handler, which is given the chain's
    ''' non-success result.
    ''' </summary>
    Public Shared Function doFuncListWithFailHandler(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pFailHandler As Action(Of SuccessFailResult(Of TValue)), ByVal ParamArray pNextHandler() As Func(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        Dim tmpResult As SuccessFailResult(Of TValue) = doFuncListBasic(pPrevResult, pNextHandler)
        If tmpResult.mResult <> EMSuccessFail.resultSuccess AndAlso pFailHandler IsNot Nothing Then
            pFailHandler.Invoke(tmpResult)
        End If
        Return tmpResult
    End Function

    <Obsolete("使用doFunList*代替")>
    Public Shared Function FuncThenFunc(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Func(Of SuccessFailResult(Of TValue)), ByVal pFailHandler As Func(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        ' pPrevResult must not be Nothing, since its mResult is read first. A resultDoNothing
        ' runs neither handler and returns pPrevResult. So does resultSuccess when no success handler
        ' is given.
        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then
            If pSuccessHandler IsNot Nothing Then
                Return pSuccessHandler.Invoke()
            End If
        ElseIf pPrevResult.mResult = EMSuccessFail.resultFail AndAlso pFailHandler IsNot Nothing Then
            Return pFailHandler.Invoke()
        End If
        Return pPrevResult
    End Function
    <Obsolete("使用doFunList*代替")>
    Public Shared Function FuncThenSuccessFunc(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Func(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        ' The typed Nothing fixes the third argument's type, so the call binds to the
        ' three-argument Func overload.
        Return FuncThenFunc(pPrevResult, pSuccessHandler, CType(Nothing, Func(Of SuccessFailResult(Of TValue))))
    End Function
    <Obsolete("使用doFunList*代替")>
    Public Shared Function FuncThenFuncWithMsgBox(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Func(Of SuccessFailResult(Of TValue)), ByVal pFailHandler As Func(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then
            If pSuccessHandler IsNot Nothing Then
                Return pSuccessHandler.Invoke()
            End If
        ElseIf pPrevResult.mResult = EMSuccessFail.resultFail Then
            If pFailHandler IsNot Nothing Then
                Return pFailHandler.Invoke()
            End If
            ' The mMsgShowed flag limits the box to once per result instance across repeated
            ' calls. When a fail handler is given, its result is returned before this point and no
            ' box appears.
            If Not pPrevResult.mMsgShowed Then
                ' The box title is the application title from My.Application.Info. A result with
                ' an empty mInfo, such as the shared fail default, shows a box without text.
                MsgBox(pPrevResult.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                pPrevResult.mMsgShowed = True
            End If
        End If
        Return pPrevResult
    End Function
    Public Shared Function FuncThenAct(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Action) As SuccessFailResult(Of TValue)
        ' The typed Nothing makes the call bind to the overload whose handlers are plain Action,
        ' matching pSuccessHandler's type.
        Return FuncThenAct(pPrevResult, pSuccessHandler, CType(Nothing, Action))
    End Function
    Public Shared Function FuncThenAct(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Action(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        Return FuncThenAct(pPrevResult, pSuccessHandler, CType(Nothing, Action(Of SuccessFailResult(Of TValue))))
    End Function
    ''' <summary>
    ''' Always returns pPrevResult, so handlers act only through side effects. A do-nothing result
    ''' runs neither handler, and a Nothing pPrevResult throws when mResult is read.
    ''' </summary>
    Public Shared Function FuncThenAct(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Action, ByVal pFailHandler As Action) As SuccessFailResult(Of TValue)
        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then
            If pSuccessHandler IsNot Nothing Then
                pSuccessHandler.Invoke()
            End If
        ElseIf pPrevResult.mResult = EMSuccessFail.resultFail AndAlso pFailHandler IsNot Nothing Then
            pFailHandler.Invoke()
        End If
        Return pPrevResult
    End Function
    ''' <summary>
    ''' Each handler receives pPrevResult itself, so anything a handler writes into it shows up in
    ''' the returned object.
    ''' </summary>
    Public Shared Function FuncThenAct(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Action(Of SuccessFailResult(Of TValue)), ByVal pFailHandler As Action(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then
            If pSuccessHandler IsNot Nothing Then
                pSuccessHandler.Invoke(pPrevResult)
            End If
        ElseIf pPrevResult.mResult = EMSuccessFail.resultFail AndAlso pFailHandler IsNot Nothing Then
            pFailHandler.Invoke(pPrevResult)
        End If
        Return pPrevResult
    End Function
    ''' <summary>
    ''' pValue1 goes only to the success handler, and the fail handler takes no argument. T1 can be
    ''' inferred from pValue1 and the handler's parameter.
    ''' </summary>
    Public Shared Function FuncThenFunc(Of T1)(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Func(Of T1, SuccessFailResult(Of TValue)), ByVal pFailHandler As Func(Of SuccessFailResult(Of TValue)), ByVal pValue1 As T1) As SuccessFailResult(Of TValue)
        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then
            If pSuccessHandler IsNot Nothing Then
                Return pSuccessHandler.Invoke(pValue1)
            End If
        ElseIf pPrevResult.mResult = EMSuccessFail.resultFail AndAlso pFailHandler IsNot Nothing Then
            Return pFailHandler.Invoke()
        End If
        Return pPrevResult
    End Function
    Public Shared Function FuncThenFunc(Of T1)(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Func(Of T1, SuccessFailResult(Of TValue)), ByVal pValue1 As T1) As SuccessFailResult(Of TValue)
        ' The typed Nothing for the fail handler makes the call bind to the four-argument generic
        ' overload, with T1 taken from pValue1.
        Return FuncThenFunc(Of T1)(pPrevResult, pSuccessHandler, CType(Nothing, Func(Of SuccessFailResult(Of TValue))), pValue1)
    End Function
    ''' <summary>
    ''' Works like FuncThenFuncWithMsgBox but passes pValue1 to the success handler. On fail without
    ''' a fail handler, the message box is shown at most once per instance through mMsgShowed.
    ''' </summary>
    Public Shared Function FuncThenFuncWithValueAndMsgBox(Of T1)(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Func(Of T1, SuccessFailResult(Of TValue)), ByVal pFailHandler As Func(Of SuccessFailResult(Of TValue)), ByVal pValue1 As T1) As SuccessFailResult(Of TValue)
        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then
            If pSuccessHandler IsNot Nothing Then
                Return pSuccessHandler.Invoke(pValue1)
            End If
        ElseIf pPrevResult.mResult = EMSuccessFail.resultFail Then
            If pFailHandler IsNot Nothing Then
                Return pFailHandler.Invoke()
            End If
            If Not pPrevResult.mMsgShowed Then
                MsgBox(pPrevResult.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                pPrevResult.mMsgShowed = True
            End If
        End If
        Return pPrevResult
    End Function
    ''' <summary>
    ''' Returns pPrevResult whatever the handlers do. pValue1 reaches only the success action, and a
    ''' do-nothing result runs neither action.
    ''' </summary>
    Public Shared Function FuncThenActWithValue(Of T1)(ByVal pPrevResult As SuccessFailResult(Of TValue), ByVal pSuccessHandler As Action(Of T1), ByVal pFailHandler As Action, ByVal pValue1 As T1) As SuccessFailResult(Of TValue)
        If pPrevResult.mResult = EMSuccessFail.resultSuccess Then
            If pSuccessHandler IsNot Nothing Then
                pSuccessHandler.Invoke(pValue1)
            End If
        ElseIf pPrevResult.mResult = EMSuccessFail.resultFail AndAlso pFailHandler IsNot Nothing Then
            pFailHandler.Invoke()
        End If
        Return pPrevResult
    End Function

    Public Shared Function filtrateSuccessResult(ByVal pResultArray As IList(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        Dim isFailed As Boolean = False

        If pResultArray Is Nothing OrElse pResultArray.Count <= 0 Then
            Return mDoNothing
        End If

        ' The first resultSuccess item wins, even after a failure. If none succeeded, any resultFail
        ' gives a fail result; otherwise the result is do-nothing. For example, {DoNothing, Fail,
        ' OK} returns the OK item, and {DoNothing, Fail} returns a fail. A Nothing item throws
        ' when its mResult is read.
        For Each sitem As SuccessFailResult(Of TValue) In pResultArray
            If sitem.mResult = EMSuccessFail.resultSuccess Then
                Return sitem
            ElseIf sitem.mResult = EMSuccessFail.resultFail Then
                isFailed = True
            End If
        Next

        If isFailed Then
            ' The cast goes through the Narrowing CType operator in this class, which converts the
            ' non-generic shared result with Nothing as the value. The early exit above instead
            ' returns this type's own shared mDoNothing.
            Return CType(SuccessFailResult.mFail, SuccessFailResult(Of TValue))
        Else
            Return CType(SuccessFailResult.mDoNothing, SuccessFailResult(Of TValue))
        End If
    End Function
    ''' <summary>
    ''' The ParamArray lets callers list results inline. It follows the same rules as the IList
    ''' overload, including the throw on a Nothing item.
    ''' </summary>
    Public Shared Function filtrateSuccessResult(ByVal ParamArray pResultArray() As SuccessFailResult(Of TValue)) As SuccessFailResult(Of TValue)
        Dim isFailed As Boolean = False

        If pResultArray Is Nothing OrElse pResultArray.Length <= 0 Then
            Return mDoNothing
        End If

        For Each sitem As SuccessFailResult(Of TValue) In pResultArray
            If sitem.mResult = EMSuccessFail.resultSuccess Then
                Return sitem
            ElseIf sitem.mResult = EMSuccessFail.resultFail Then
                isFailed = True
            End If
        Next

        If isFailed Then
            Return CType(SuccessFailResult.mFail, SuccessFailResult(Of TValue))
        Else
            Return CType(SuccessFailResult.mDoNothing, SuccessFailResult(Of TValue))
        End If
    End Function

    Public Shared Function filtrateFailResult(ByVal pResultArray As IList(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        If pResultArray Is Nothing OrElse pResultArray.Count <= 0 Then
            Return mDoNothingResult
        End If

        ' This returns the first failed item itself. If no item failed, the shared mSuccess is
        ' returned, even when every item was resultDoNothing. An empty or Nothing list gives
        ' do-nothing.
        For Each sitem As SuccessFailResult(Of TValue) In pResultArray
            If sitem.mResult = EMSuccessFail.resultFail Then
                Return sitem
            End If
        Next

        ' The success returned here is the shared default, not one of the inputs, so no input's
        ' message or value is passed on.
        Return mSuccess
    End Function
    ''' <summary>
    ''' Same rules as the IList overload: the first failed item itself is returned, or else the
    ''' shared success default.
    ''' </summary>
    Public Shared Function filtrateFailResult(ByVal ParamArray pResultArray() As SuccessFailResult(Of TValue)) As SuccessFailResult(Of TValue)
        If pResultArray Is Nothing OrElse pResultArray.Length <= 0 Then
            Return mDoNothingResult
        End If

        For Each sitem As SuccessFailResult(Of TValue) In pResultArray
            If sitem.mResult = EMSuccessFail.resultFail Then
                Return sitem
            End If
        Next

        Return mSuccess
    End Function

#End Region

#Region "SuccessFail 与 SuccessFail(Of TValue) 转换"
    ''' <summary>
    ''' Because it is Widening, the conversion happens implicitly wherever the non-generic type is
    ''' expected, and mValue is dropped. A Nothing reference throws when toSuccessFailResult is
    ''' called on it.
    ''' </summary>
    Public Overloads Shared Widening Operator CType(ByVal v As SuccessFailResult(Of TValue)) As SuccessFailResult
        Return v.toSuccessFailResult()
    End Operator
    ''' <summary>
    ''' Passes Nothing as the value, so the generic result carries no value taken from the source.
    ''' </summary>
    Public Overloads Shared Narrowing Operator CType(ByVal v As SuccessFailResult) As SuccessFailResult(Of TValue)
        Return v.toSuccessFailResult(Of TValue)(Nothing)
    End Operator

    ''' <summary>
    ''' Satisfies the interface member by returning the non-generic copy built below.
    ''' </summary>
    Public Overloads Function toISuccessFailResult() As ISuccessFailResult Implements ISuccessFailResult(Of TValue).toISuccessFailResult
        Return toSuccessFailResult()
    End Function
    ''' <summary>
    ''' Builds a new object with the same code, message, status and exception reference. mValue is
    ''' not carried over.
    ''' </summary>
    Public Overloads Function toSuccessFailResult() As SuccessFailResult
        Return New SuccessFailResult(mResult, mInfo) With {.mStatus = mStatus, .mException = mException}
    End Function

    ''' <summary>
    ''' Satisfies the generic interface member, which supplies a value of another type in place of
    ''' mValue.
    ''' </summary>
    Public Overloads Function toISuccessFailResult(Of TValue2)(pValue As TValue2) As ISuccessFailResult(Of TValue2) Implements ISuccessFailResult(Of TValue).toISuccessFailResultT
        Return toSuccessFailResult(pValue)
    End Function
    ''' <summary>
    ''' The caller's pValue replaces mValue, and the current value is not converted or kept. Code,
    ''' message, status and exception are copied.
    ''' </summary>
    Public Overloads Function toSuccessFailResult(Of TValue2)(ByVal pValue As TValue2) As SuccessFailResult(Of TValue2)
        Return New SuccessFailResult(Of TValue2)(mResult, mInfo, pValue) With {.mStatus = mStatus, .mException = mException}
    End Function
    ''' <summary>
    ''' Nothing becomes the default of TValue2, for example 0 when TValue2 is Integer.
    ''' </summary>
    Public Overloads Function toSuccessFailResult(Of TValue2)() As SuccessFailResult(Of TValue2)
        Return New SuccessFailResult(Of TValue2)(mResult, mInfo, Nothing) With {.mStatus = mStatus, .mException = mException}
    End Function
#End Region

    ''' <summary>
    ''' Builds a new YesNoResult that copies message, status and exception but not mValue.
    ''' </summary>
    Public Overloads Function toYesNoResult() As YesNoResult
        Dim tmpResult As New YesNoResult
        ' Fail maps to No and OK maps to Yes. Any other value, including resultDoNothing, maps to
        ' do-nothing.
        Select Case mResult
            Case EMSuccessFail.resultFail
                tmpResult.mResult = EMYesNo.resultNo
            Case EMSuccessFail.resultSuccess
                tmpResult.mResult = EMYesNo.resultYes
            Case Else
                tmpResult.mResult = EMYesNo.resultUnknown
        End Select

        tmpResult.mInfo = mInfo
        tmpResult.mStatus = mStatus
        tmpResult.mException = mException

        Return tmpResult.getSelf()
    End Function
    ''' <summary>
    ''' Uses the same code mapping as toYesNoResult and also carries mValue, since both sides use
    ''' TValue.
    ''' </summary>
    Public Overloads Function toYesNoResultWithValue() As YesNoResult(Of TValue)
        Dim tmpResult As New YesNoResult(Of TValue)
        Select Case mResult
            Case EMSuccessFail.resultFail
                tmpResult.mResult = EMYesNo.resultNo
            Case EMSuccessFail.resultSuccess
                tmpResult.mResult = EMYesNo.resultYes
            Case Else
                tmpResult.mResult = EMYesNo.resultUnknown
        End Select

        tmpResult.mInfo = mInfo
        tmpResult.mStatus = mStatus
        tmpResult.mValue = mValue
        tmpResult.mException = mException

        Return tmpResult.getSelf()
    End Function
    ''' <summary>
    ''' Fail maps to Cancel and success maps to OK. Any other code, including do-nothing, maps to
    ''' Unknown. mValue is not copied.
    ''' </summary>
    Public Overloads Function toOKCancelResult() As OKCancelResult
        Dim tmpResult As New OKCancelResult
        Select Case mResult
            Case EMSuccessFail.resultFail
                tmpResult.mResult = EMOKCancel.resultCancel
            Case EMSuccessFail.resultSuccess
                tmpResult.mResult = EMOKCancel.resultOK
            Case Else
                tmpResult.mResult = EMOKCancel.resultUnknown
        End Select

        tmpResult.mInfo = mInfo
        tmpResult.mStatus = mStatus
        tmpResult.mException = mException

        Return tmpResult.getSelf()
    End Function
    ''' <summary>
    ''' Uses the same mapping as toOKCancelResult and also copies mValue into the generic OK/Cancel
    ''' result.
    ''' </summary>
    Public Overloads Function toOKCancelResultWithValue() As OKCancelResult(Of TValue)
        Dim tmpResult As New OKCancelResult(Of TValue)
        Select Case mResult
            Case EMSuccessFail.resultFail
                tmpResult.mResult = EMOKCancel.resultCancel
            Case EMSuccessFail.resultSuccess
                tmpResult.mResult = EMOKCancel.resultOK
            Case Else
                tmpResult.mResult = EMOKCancel.resultUnknown
        End Select

        tmpResult.mInfo = mInfo
        tmpResult.mStatus = mStatus
        tmpResult.mValue = mValue
        tmpResult.mException = mException

        Return tmpResult.getSelf()
    End Function
    Public Overloads Function toNextStepEndResult() As NextStepResult
        ' Only the code and message are passed to the factory, so mStatus and mValue are not
        ' carried. The exception is attached afterwards.
        Dim tmpResult As NextStepResult = NextStepResult.createEndResult(mResult, mInfo)
        tmpResult.mException = mException

        Return tmpResult.getSelf()
    End Function

    Public Overloads Function toNextStepContinueResult() As NextStepResult
        ' Mirrors toNextStepEndResult with the continue factory. Status and value are again not
        ' copied.
        Dim tmpResult As NextStepResult = NextStepResult.createContinueResult(mResult, mInfo)
        tmpResult.mException = mException

        Return tmpResult.getSelf()
    End Function

    Public Overloads Function toProcessEndValueResult() As NextStepResult(Of TValue)
        ' resultEnd is fixed here whatever mStatus holds. The value is carried across.
        Return New NextStepResult(Of TValue)(EMEndContinue.resultEnd, mResult, mValue, mInfo) With {.mException = mException}

    End Function
    ''' <summary>
    ''' resultContinue is fixed whatever mStatus holds. The code, value, message and exception are
    ''' carried across.
    ''' </summary>
    Public Overloads Function toProcessContinueValueResult() As NextStepResult(Of TValue)
        Return New NextStepResult(Of TValue)(EMEndContinue.resultContinue, mResult, mValue, mInfo) With {.mException = mException}
    End Function

    ''' <summary>
    ''' Fail maps to handleFail and success maps to handleOK. Every other code, including
    ''' do-nothing, becomes handleCancel. The value is not copied.
    ''' </summary>
    Public Overloads Function toHandleResult() As HandleResult
        Dim tmpResult As New HandleResult
        Select Case mResult
            Case EMSuccessFail.resultFail
                tmpResult.mResult = EMHandleResult.handleFail
            Case EMSuccessFail.resultSuccess
                tmpResult.mResult = EMHandleResult.handleOK
            Case Else
                tmpResult.mResult = EMHandleResult.handleCancel
        End Select
        tmpResult.mException = mException
        tmpResult.mStatus = mStatus
        tmpResult.mInfo = mInfo

        Return tmpResult.getSelf
    End Function
End Class
End Namespace

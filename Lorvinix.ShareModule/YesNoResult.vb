' Yes, no and unknown result objects built on InfoResultBase, with a non-generic form that fixes
' the value type to Integer. Each form keeps one shared cached instance per outcome and hands it
' out under two property names, swapping in a fresh one whenever its mInfo has been filled in.
' Factory methods build results carrying info, a value or an exception. Conversion methods map the
' outcome onto SuccessFailResult or HandleResult. doFuncListSimple runs handlers in order until
' one is not Yes, and filtrateNoResult picks the first No out of a batch.
Imports Newtonsoft.Json
Imports Lorvinix.Contracts.Share

Namespace Lorvinix.ShareModule

    ''' <summary>
    ''' 是否结果
    ''' </summary>
    <Serializable(), JsonObject(MemberSerialization.OptIn)> _
    Public Class YesNoResult
        Inherits YesNoResult(Of Integer)
        Implements IYesNoResult

        ''' <summary>
        ''' 是结果
        ''' </summary>
        Private Shared _YesResult As New YesNoResult(EMYesNo.resultYes)
        ''' <summary>
        ''' 否结果
        ''' </summary>
        Private Shared _NoResult As New YesNoResult(EMYesNo.resultNo)
        ''' <summary>
        ''' 未知结果
        ''' </summary>
        Private Shared _UnknownResult As New YesNoResult(EMYesNo.resultUnknown)

        Public Sub New()
        End Sub
        Public Sub New(pResult As EMYesNo)
            MyBase.New(pResult)
        End Sub
        ''' <summary>
        ''' The info goes to the base constructor along with the outcome; every non-generic factory
        ''' that carries a message builds through this overload.
        ''' </summary>
        Public Sub New(pResult As EMYesNo, pInfo As String)
            MyBase.New(pResult, pInfo)
        End Sub

        ''' <summary>
        ''' Hides the base getSelf of the same signature with a narrower return type, so callers
        ''' holding the non-generic type get YesNoResult back without a cast.
        ''' </summary>
        Public Overloads Function getSelf() As YesNoResult
            Return Me
        End Function
#Region "静态"
        ''' <summary>
        ''' 是结果
        ''' </summary>
        Public Overloads Shared ReadOnly Property mYesResult As YesNoResult
            Get
                ' The shared instance is mutable. Once anything has written a non-empty mInfo into
                ' it, it is replaced by a fresh Yes result, so this property never hands out one
                ' carrying another caller's message. Other changes, such as a set mValue or
                ' mException, are not checked and survive.
                If (Not String.IsNullOrEmpty(YesNoResult._YesResult.mInfo)) Then
                    YesNoResult._YesResult = New YesNoResult(EMYesNo.resultYes)
                End If
                Return YesNoResult._YesResult
            End Get
        End Property

        ''' <summary>
        ''' 是结果
        ''' </summary>
        Public Overloads Shared ReadOnly Property mYes() As YesNoResult
            Get
                ' Same check on the same _YesResult field as mYesResult, so both names return one
                ' and the same object.
                If (Not String.IsNullOrEmpty(YesNoResult._YesResult.mInfo)) Then
                    YesNoResult._YesResult = New YesNoResult(EMYesNo.resultYes)
                End If
                Return YesNoResult._YesResult
            End Get
        End Property
        ''' <summary>
        ''' 否结果
        ''' </summary>
        Public Overloads Shared ReadOnly Property mNoResult As YesNoResult
            Get
                ' Same replace-on-non-empty-info rule as mYesResult, applied to the shared No
                ' instance.
                If (Not String.IsNullOrEmpty(YesNoResult._NoResult.mInfo)) Then
                    YesNoResult._NoResult = New YesNoResult(EMYesNo.resultNo)
                End If
                Return YesNoResult._NoResult
            End Get
        End Property
        ''' <summary>
        ''' 否结果
        ''' </summary>
        Public Overloads Shared ReadOnly Property mNo() As YesNoResult
            Get
                ' Shares _NoResult with mNoResult, so a replacement made through either name is
                ' seen by both.
                If (Not String.IsNullOrEmpty(YesNoResult._NoResult.mInfo)) Then
                    YesNoResult._NoResult = New YesNoResult(EMYesNo.resultNo)
                End If
                Return YesNoResult._NoResult
            End Get
        End Property
        ''' <summary>
        ''' 未知结果
        ''' </summary>
        Public Overloads Shared ReadOnly Property mUnknownResult As YesNoResult
            Get
                ' Same replace-on-non-empty-info rule, applied to the shared Unknown instance that
                ' the handler chains below start from.
                If (Not String.IsNullOrEmpty(YesNoResult._UnknownResult.mInfo)) Then
                    YesNoResult._UnknownResult = New YesNoResult(EMYesNo.resultUnknown)
                End If
                Return YesNoResult._UnknownResult
            End Get
        End Property
        ''' <summary>
        ''' 未知结果
        ''' </summary>
        Public Overloads Shared ReadOnly Property mUnknown() As YesNoResult
            Get
                ' Shares _UnknownResult with mUnknownResult.
                If (Not String.IsNullOrEmpty(YesNoResult._UnknownResult.mInfo)) Then
                    YesNoResult._UnknownResult = New YesNoResult(EMYesNo.resultUnknown)
                End If
                Return YesNoResult._UnknownResult
            End Get
        End Property

        ''' <summary>
        ''' 构造结果
        ''' </summary>
        ''' <param name="pInfo">信息</param>
        Public Overloads Shared Function createYes(pInfo As String) As YesNoResult
            ' Builds a fresh instance on each call, so the supplied info never lands in the cached
            ' Yes result.
            Return New YesNoResult(EMYesNo.resultYes, pInfo)
        End Function
        ''' <summary>
        ''' 构造结果
        ''' </summary>
        ''' <param name="pInfo">信息</param>
        Public Overloads Shared Function createNo(pInfo As String) As YesNoResult
            Return New YesNoResult(EMYesNo.resultNo, pInfo)
        End Function

        ''' <summary>
        ''' 构造异常为否结果
        ''' </summary>
        ''' <param name="pException">异常</param>
        Public Overloads Shared Function createNo(pException As Exception) As YesNoResult
            ' With an exception, its Message becomes the info and the exception itself is kept in
            ' mException. Nothing yields the cached No result instead of a new one.
            If (pException IsNot Nothing) Then
                Dim ret As New YesNoResult(EMYesNo.resultNo, pException.Message)
                ret.mException = pException
                Return ret
            Else
                Return YesNoResult.mNoResult
            End If
        End Function
        ''' <summary>
        ''' 构造异常为否结果
        ''' </summary>
        ''' <param name="pInfo">信息</param>
        ''' <param name="pException">异常</param>
        Public Overloads Shared Function createExceptionNo(pInfo As String, pException As Exception) As YesNoResult
            If (pException IsNot Nothing) Then
                ' Info and message are joined with a colon: pInfo "save" with message "disk full"
                ' gives "save:disk full".
                Dim ret As New YesNoResult(EMYesNo.resultNo, pInfo & ":" & pException.Message)
                ret.mException = pException
                Return ret
            Else
                ' Without an exception this is an ordinary No carrying just pInfo, built by the
                ' string overload of createNo.
                Return createNo(pInfo)
            End If
        End Function

        ''' <summary>
        ''' 构造结果
        ''' </summary>
        ''' <param name="pInfo">信息</param>
        Public Overloads Shared Function createUnknown(pInfo As String) As YesNoResult
            Return New YesNoResult(EMYesNo.resultUnknown, pInfo)
        End Function

        ''' <summary>
        ''' 构造结果
        ''' </summary>
        ''' <param name="pInfo">信息</param>
        ''' <param name="pException">异常</param>
        Public Overloads Shared Function createUnknown(pInfo As String, pException As Exception) As YesNoResult
            ' Same colon joining as createExceptionNo, but with the Unknown outcome; a Nothing
            ' exception falls back to createUnknown(pInfo).
            If (pException IsNot Nothing) Then
                Dim ret As New YesNoResult(EMYesNo.resultUnknown, pInfo & ":" & pException.Message)
                ret.mException = pException
                Return ret
            Else
                Return createUnknown(pInfo)
            End If
        End Function
#End Region
        ''' <summary>
        ''' 输出成功失败结果
        ''' </summary>
        Public Function toSuccessFailResult() As SuccessFailResult
            ' Yes maps to resultSuccess and No to resultFail; every other outcome, Unknown
            ' included, becomes resultDoNothing. Only the outcome and info carry over, not the
            ' exception.
            Dim ret As New SuccessFailResult
            Select Case mResult
                Case EMYesNo.resultYes
                    ret.mResult = EMSuccessFail.resultSuccess
                Case EMYesNo.resultNo
                    ret.mResult = EMSuccessFail.resultFail
                Case Else
                    ret.mResult = EMSuccessFail.resultDoNothing
            End Select
            ret.mInfo = mInfo
            Return ret
        End Function
        ''' <summary>
        ''' 输出结论
        ''' </summary>
        Public Overloads Function toHandleResult() As HandleResult
            ' Yes becomes handleOK (8) and No becomes handleFail (4); any other outcome becomes
            ' handleCancel (16), not handleContinue. Info is copied; the exception is not.
            Dim ret As New HandleResult
            Select Case mResult
                Case EMYesNo.resultYes
                    ret.mResult = EMHandleResult.handleOK
                Case EMYesNo.resultNo
                    ret.mResult = EMHandleResult.handleFail
                Case Else
                    ret.mResult = EMHandleResult.handleCancel
            End Select
            ret.mInfo = mInfo
            Return ret
        End Function
        ''' <summary>
        ''' 输出结论
        ''' </summary>
        Public Overloads Function toHandleResult(Of TValue)() As HandleResult(Of TValue)
            ' Same mapping as the non-generic toHandleResult; no value is assigned to the new
            ' result here, only outcome and info.
            Dim ret As New HandleResult(Of TValue)
            Select Case mResult
                Case EMYesNo.resultYes
                    ret.mResult = EMHandleResult.handleOK
                Case EMYesNo.resultNo
                    ret.mResult = EMHandleResult.handleFail
                Case Else
                    ret.mResult = EMHandleResult.handleCancel
            End Select
            ret.mInfo = mInfo
            Return ret
        End Function

        ''' <summary>
        ''' 简单迭代处理
        ''' </summary>
        ''' <param name="pNextHandler">处理列表</param>
        Public Overloads Shared Function doFuncListSimple(ParamArray pNextHandler() As Func(Of YesNoResult)) As YesNoResult
            ' Func is covariant in its result and the array holds reference types, so the handlers
            ' pass straight into the Integer-typed chain; each handler's YesNoResult is itself a
            ' YesNoResult(Of Integer).
            Dim ret As YesNoResult(Of Integer) = YesNoResult(Of Integer).doFuncListSimple(pNextHandler)
            ' The cast fails only when the chain returns its own starting value, the cached
            ' YesNoResult(Of Integer) Unknown. That happens for a Nothing or empty list, or when
            ' every handler is Nothing, and in those cases the non-generic cached Unknown is
            ' returned instead.
            Return If(TryCast(ret, YesNoResult), YesNoResult.mUnknownResult)
        End Function
        ''' <summary>
        ''' 简单迭代处理
        ''' </summary>
        ''' <param name="pNextHandler">处理列表</param>
        Public Overloads Shared Function doFuncListSimple(ParamArray pNextHandler() As Func(Of YesNoResult, YesNoResult)) As YesNoResult
            ' Unlike the overload above, each handler receives the previous result, beginning with
            ' the cached Unknown, so the first handler sees Unknown rather than Yes.
            Dim ret As YesNoResult = YesNoResult.mUnknownResult
            If (pNextHandler IsNot Nothing AndAlso pNextHandler.Length > 0) Then
                ' Nothing entries are skipped and leave ret unchanged. Example with handlers A
                ' returning Yes, B returning No, and C: A gets Unknown, B gets A's Yes, B's No is
                ' returned, and C never runs.
                For i As Integer = 0 To pNextHandler.Length - 1
                    Dim vhandler As Func(Of YesNoResult, YesNoResult) = pNextHandler(i)
                    If (vhandler IsNot Nothing) Then
                        ret = vhandler(ret)
                        If (ret.mResult <> EMYesNo.resultYes) Then
                            Return ret
                        End If
                    End If
                Next
            End If
            ' Reached only when every non-Nothing handler returned Yes; with no usable handler
            ' this is still the cached Unknown, not Yes.
            Return ret
        End Function

        ''' <summary>
        ''' 筛选出否结果
        ''' </summary>
        ''' <param name="pResultArray">结果列表</param>
        Public Shared Function filtrateNoResult(ParamArray pResultArray() As YesNoResult) As YesNoResult
            ' An absent or empty batch counts as Yes.
            If (pResultArray Is Nothing OrElse pResultArray.Length <= 0) Then
                Return YesNoResult.mYesResult
            End If
            For Each vResult As YesNoResult In pResultArray
                ' Only resultNo stops the scan and Unknown entries are passed over, so a batch of
                ' Yes and Unknown results yields the cached Yes. With two No results the earlier
                ' one wins.
                If (vResult.mResult = EMYesNo.resultNo) Then
                    Return vResult
                End If
            Next
            Return YesNoResult.mYesResult
        End Function

    End Class

    ''' <summary>
    ''' 是否结果
    ''' </summary>
    <Serializable(), JsonObject(MemberSerialization.OptIn)>
    Public Class YesNoResult(Of TValue)
        Inherits InfoResultBase(Of EMYesNo, EMNextStep, TValue)
        Implements IYesNoResult(Of TValue)

        ''' <summary>
        ''' 是结果
        ''' </summary>
        Private Shared _YesResult As New YesNoResult(Of TValue)(EMYesNo.resultYes)
        ''' <summary>
        ''' 否结果
        ''' </summary>
        Private Shared _NoResult As New YesNoResult(Of TValue)(EMYesNo.resultNo)
        ''' <summary>
        ''' 未知结果
        ''' </summary>
        Private Shared _UnknownResult As New YesNoResult(Of TValue)(EMYesNo.resultUnknown)

        Public Sub New()
        End Sub
        Public Sub New(pResult As EMYesNo)
            MyBase.New(pResult)
        End Sub
        ''' <summary>
        ''' Sets outcome and value without info; createYes(pValue) and createNo(pValue) both build
        ''' through this overload.
        ''' </summary>
        Public Sub New(pResult As EMYesNo, pValue As TValue)
            MyBase.New(pResult, pValue)
        End Sub
        Public Sub New(pResult As EMYesNo, pInfo As String)
            MyBase.New(pResult, pInfo)
        End Sub

        ''' <summary>
        ''' Returns the very same object; the factories below call it at the end of a
        ''' With-initialiser expression.
        ''' </summary>
        Public Function getSelf() As YesNoResult(Of TValue)
            Return Me
        End Function

#Region "静态"

        ''' <summary>
        ''' 是结果
        ''' </summary>
        Public Shared ReadOnly Property mYesResult As YesNoResult(Of TValue)
            Get
                ' Each closed TValue has its own shared fields, so YesNoResult(Of
                ' String).mYesResult and YesNoResult(Of Integer).mYesResult are different objects,
                ' each replaced under the same non-empty-info rule.
                If (Not String.IsNullOrEmpty(YesNoResult(Of TValue)._YesResult.mInfo)) Then
                    YesNoResult(Of TValue)._YesResult = New YesNoResult(Of TValue)(EMYesNo.resultYes)
                End If
                Return YesNoResult(Of TValue)._YesResult
            End Get
        End Property
        ''' <summary>
        ''' 是结果
        ''' </summary>
        Public Shared ReadOnly Property mYes() As YesNoResult(Of TValue)
            Get
                ' Shares _YesResult with mYesResult, so both names always return the same object.
                If (Not String.IsNullOrEmpty(YesNoResult(Of TValue)._YesResult.mInfo)) Then
                    YesNoResult(Of TValue)._YesResult = New YesNoResult(Of TValue)(EMYesNo.resultYes)
                End If
                Return YesNoResult(Of TValue)._YesResult
            End Get
        End Property
        ''' <summary>
        ''' 否结果
        ''' </summary>
        Public Shared ReadOnly Property mNoResult As YesNoResult(Of TValue)
            Get
                ' The cached No has no value set here, so callers that need a value use
                ' createNo(pValue) instead.
                If (Not String.IsNullOrEmpty(YesNoResult(Of TValue)._NoResult.mInfo)) Then
                    YesNoResult(Of TValue)._NoResult = New YesNoResult(Of TValue)(EMYesNo.resultNo)
                End If
                Return YesNoResult(Of TValue)._NoResult
            End Get
        End Property
        ''' <summary>
        ''' 否结果
        ''' </summary>
        Public Shared ReadOnly Property mNo As YesNoResult(Of TValue)
            Get
                ' Shares _NoResult with mNoResult.
                If (Not String.IsNullOrEmpty(YesNoResult(Of TValue)._NoResult.mInfo)) Then
                    YesNoResult(Of TValue)._NoResult = New YesNoResult(Of TValue)(EMYesNo.resultNo)
                End If
                Return YesNoResult(Of TValue)._NoResult
            End Get
        End Property
        ''' <summary>
        ''' 未知结果
        ''' </summary>
        Public Shared ReadOnly Property mUnknownResult As YesNoResult(Of TValue)
            Get
                ' This cached Unknown is the starting value of doFuncListSimple for the same
                ' TValue.
                If (Not String.IsNullOrEmpty(YesNoResult(Of TValue)._UnknownResult.mInfo)) Then
                    YesNoResult(Of TValue)._UnknownResult = New YesNoResult(Of TValue)(EMYesNo.resultUnknown)
                End If
                Return YesNoResult(Of TValue)._UnknownResult
            End Get
        End Property
        ''' <summary>
        ''' 未知结果
        ''' </summary>
        Public Shared ReadOnly Property mUnknown As YesNoResult(Of TValue)
            Get
                ' Shares _UnknownResult with mUnknownResult.
                If (Not String.IsNullOrEmpty(YesNoResult(Of TValue)._UnknownResult.mInfo)) Then
                    YesNoResult(Of TValue)._UnknownResult = New YesNoResult(Of TValue)(EMYesNo.resultUnknown)
                End If
                Return YesNoResult(Of TValue)._UnknownResult
            End Get
        End Property

        ''' <summary>
        ''' 构造结果
        ''' </summary>
        ''' <param name="pInfo">信息</param>
        Public Shared Function createNo(pInfo As String) As YesNoResult(Of TValue)
            Return New YesNoResult(Of TValue)(EMYesNo.resultNo, pInfo)
        End Function
        ''' <summary>
        ''' 构造结果
        ''' </summary>
        ''' <param name="pValue">值</param>
        Public Shared Function createNo(pValue As TValue) As YesNoResult(Of TValue)
            ' No info is given, so the result carries only the outcome and pValue.
            Return New YesNoResult(Of TValue)(EMYesNo.resultNo, pValue)
        End Function
        ''' <summary>
        ''' 构造结果
        ''' </summary>
        ''' <param name="pInfo">信息</param>
        ''' <param name="pValue">值</param>
        Public Shared Function createNo(pInfo As String, pValue As TValue) As YesNoResult(Of TValue)
            ' No constructor takes info and value together, so the value is set by the With
            ' initialiser after the info constructor has run.
            Return (New YesNoResult(Of TValue)(EMYesNo.resultNo, pInfo) With {.mValue = pValue}).getSelf
        End Function

        ''' <summary>
        ''' Same colon-joined info as the non-generic createExceptionNo; neither branch assigns a
        ''' value.
        ''' </summary>
        Public Shared Function createExceptionNo(pInfo As String, pException As Exception) As YesNoResult(Of TValue)
            If (pException IsNot Nothing) Then
                Dim ret As New YesNoResult(Of TValue)(EMYesNo.resultNo, pInfo & ":" & pException.Message)
                ret.mException = pException
                Return ret
            Else
                Return YesNoResult(Of TValue).createNo(pInfo)
            End If
        End Function

        ''' <summary>
        ''' 构造结果
        ''' </summary>
        ''' <param name="pValue">值</param>
        Public Shared Function createYes(pValue As TValue) As YesNoResult(Of TValue)
            ' Builds a fresh instance on each call, so the value never lands in the cached Yes
            ' result.
            Return New YesNoResult(Of TValue)(EMYesNo.resultYes, pValue)
        End Function
        ''' <summary>
        ''' 构造结果
        ''' </summary>
        ''' <param name="pInfo">信息</param>
        ''' <param name="pValue">值</param>
        Public Shared Function createYes(pInfo As String, pValue As TValue) As YesNoResult(Of TValue)
            ' Same initialiser pattern as createNo(pInfo, pValue), with the Yes outcome.
            Return (New YesNoResult(Of TValue)(EMYesNo.resultYes, pInfo) With {.mValue = pValue}).getSelf
        End Function

        ''' <summary>
        ''' 构造结果
        ''' </summary>
        ''' <param name="pInfo">信息</param>
        Public Shared Function createUnknown(pInfo As String) As YesNoResult(Of TValue)
            Return New YesNoResult(Of TValue)(EMYesNo.resultUnknown, pInfo)
        End Function

#End Region

        Public Function toYesNoResult() As YesNoResult
            ' Carries the outcome and info into the non-generic type; mValue and mException are
            ' not transferred.
            Return New YesNoResult(mResult, mInfo)
        End Function
        ''' <summary>
        ''' 输出成功失败结果
        ''' </summary>
        Public Function toSuccessFailResult() As SuccessFailResult(Of TValue)
            ' Same outcome mapping as the non-generic toSuccessFailResult, except that the value
            ' is copied across as well.
            Dim ret As New SuccessFailResult(Of TValue)
            Select Case mResult
                Case EMYesNo.resultYes
                    ret.mResult = EMSuccessFail.resultSuccess
                Case EMYesNo.resultNo
                    ret.mResult = EMSuccessFail.resultFail
                Case Else
                    ret.mResult = EMSuccessFail.resultDoNothing
            End Select
            ret.mInfo = mInfo
            ret.mValue = mValue
            Return ret
        End Function

        ''' <summary>
        ''' 简单迭代处理
        ''' </summary>
        ''' <param name="pNextHandler">处理列表</param>
        Public Overloads Shared Function doFuncListSimple(ParamArray pNextHandler() As Func(Of YesNoResult(Of TValue))) As YesNoResult(Of TValue)
            ' Handlers take no argument here, and each one's result replaces ret outright, so the
            ' chain stops at the first result that is not Yes. With nothing to run, the cached
            ' Unknown for this TValue is returned.
            Dim ret As YesNoResult(Of TValue) = YesNoResult(Of TValue).mUnknownResult
            If (pNextHandler IsNot Nothing AndAlso pNextHandler.Length > 0) Then
                For i As Integer = 0 To pNextHandler.Length - 1
                    Dim vhandler As Func(Of YesNoResult(Of TValue)) = pNextHandler(i)
                    If (vhandler IsNot Nothing) Then
                        ret = vhandler()
                        If (ret.mResult <> EMYesNo.resultYes) Then
                            Return ret
                        End If
                    End If
                Next
            End If
            Return ret
        End Function

    End Class
End Namespace

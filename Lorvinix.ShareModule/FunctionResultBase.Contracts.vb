' Maps a result's enum value onto three states, 1 for true, 2 for false and 4 for nothing, and
' builds the IFunctionResult and IFunctionResult(Of TValue) contracts on those states.
' getResultBit and setResultBit translate between the enum and the three states. The is-tests, the
' conditional chaining steps and the contract's mResult all go through them, so EMHandleResult is
' mapped both ways while the other result enums pass straight through. The chaining helpers run a
' handler when a condition holds and return the same instance. nothingAs and reversal are the
' exceptions: they change and return a MemberwiseClone copy. mNext shares its storage with mStatus
' when TStatus is EMNextStep.
Imports System.Threading
Imports Lorvinix.Contracts.Share

Namespace Lorvinix.ShareModule

''' <summary>
''' The result contracts of Lorvinix.Contracts.Share (IFunctionResult, IFunctionResult(Of TValue)) on
''' every result. The contracts see a result as 1 (true), 2 (false) or 4 (nothing), the values that
''' EMSuccessFail, EMYesNo, EMOKCancel and EMEndContinue give their three members; EMHandleResult
''' reads handleOK as true, handleFail as false and every other value as nothing.
''' </summary>
Partial Public MustInherit Class FunctionResultBase(Of TResult, TStatus, TValue)
    Implements IFunctionResult, IFunctionResult(Of TValue)

#Region "结果值 1/2/4"
    Protected Const cTrue As Integer = 1, cFalse As Integer = 2, cNothing As Integer = 4

    ''' <summary>
    ''' 1, 2 or 4 for the current mResult.
    ''' </summary>
    Protected Function getResultBit() As Integer
        ' For the other result enums the underlying value already is 1, 2 or 4 and is returned
        ' unchanged. Any other number also passes through unchanged; it then matches none of
        ' isTrue, isFalse or isNothing, while both isFalseOrNothing and isTrueOrNothing report
        ' True.
        Dim lValue As Integer = CInt(CObj(mResult))
        If TypeOf CObj(mResult) Is EMHandleResult Then
            If lValue = EMHandleResult.handleOK Then Return cTrue
            If lValue = EMHandleResult.handleFail Then Return cFalse
            ' handleCancel and every other EMHandleResult member read as nothing.
            Return cNothing
        End If
        Return lValue
    End Function

    ''' <summary>
    ''' Sets mResult from 1, 2 or 4 and, when given, mInfo.
    ''' </summary>
    Protected Sub setResultBit(pBit As Integer, Optional pInfo As String = Nothing)
        Dim lValue As Integer = pBit
        ' The test is on the generic type, not on the stored value, so the mapping applies exactly
        ' when TResult is EMHandleResult.
        If GetType(TResult) Is GetType(EMHandleResult) Then
            ' A bit of 4, or any bit other than 1 and 2, is written as handleCancel. handleCancel
            ' therefore survives a read and write round trip, while other non-OK, non-fail members
            ' come back as handleCancel.
            lValue = If(pBit = cTrue, EMHandleResult.handleOK, If(pBit = cFalse, EMHandleResult.handleFail, EMHandleResult.handleCancel))
        End If
        ' Enum.ToObject requires TResult to be an enum type. It does not reject numbers that name
        ' no member, so a bit outside 1, 2 and 4 is stored as it is.
        mResult = CType([Enum].ToObject(GetType(TResult), lValue), TResult)
        ' Passing Nothing keeps the current info, while an empty string replaces it.
        If pInfo IsNot Nothing Then mInfo = pInfo
    End Sub

    Public Function isTrue() As Boolean Implements IFunctionResult.isTrue
        Return getResultBit() = cTrue
    End Function
    Public Function isFalse() As Boolean Implements IFunctionResult.isFalse
        Return getResultBit() = cFalse
    End Function
    Public Function isNothing() As Boolean Implements IFunctionResult.isNothing
        Return getResultBit() = cNothing
    End Function
    Public Function isFalseOrNothing() As Boolean Implements IFunctionResult.isFalseOrNothing
        ' Nothing, and any value outside 1, 2 and 4, count as not true here.
        Return Not isTrue()
    End Function
    Public Function isTrueOrNothing() As Boolean Implements IFunctionResult.isTrueOrNothing
        Return Not isFalse()
    End Function
#End Region

#Region "链式处理的公用部分"
    ''' <summary>
    ''' This result as the contract type TSelf.
    ''' </summary>
    Protected Function asSelf(Of TSelf)() As TSelf
        ' The DirectCast throws if this instance does not implement TSelf. The callers here pass
        ' only the two contract types this class implements.
        Return DirectCast(CObj(Me), TSelf)
    End Function

    Protected Function doWhen(Of TSelf)(pWhen As Boolean, pHandler As Action(Of TSelf)) As TSelf
        ' A Nothing handler is skipped. The same instance is returned either way, so a chain goes
        ' on with it.
        If pWhen AndAlso pHandler IsNot Nothing Then pHandler(asSelf(Of TSelf)())
        Return asSelf(Of TSelf)()
    End Function

    Protected Function nextWhen(Of TSelf)(pWhen As Boolean, pHandler As Func(Of TSelf, TSelf)) As TSelf
        ' Unlike doWhen, the handler's return value replaces this result in the chain. That may be
        ' a different instance, or Nothing.
        If pWhen AndAlso pHandler IsNot Nothing Then Return pHandler(asSelf(Of TSelf)())
        Return asSelf(Of TSelf)()
    End Function

    ''' <summary>
    ''' Throws a FunctionResultException that carries this result; createResultByException gives it
    ''' back.
    ''' </summary>
    Protected Function throwWhen(Of TSelf)(pWhen As Boolean, Optional pInfo As String = Nothing) As TSelf
        ' With no pInfo, the exception's message falls back to this result's mInfo.
        If pWhen Then Throw New FunctionResultException(Me, pInfo)
        Return asSelf(Of TSelf)()
    End Function

    Protected Function resultNextBy(Of TSelf)(pTrue As Action(Of TSelf), pFalse As Action(Of TSelf), pNothing As Action(Of TSelf)) As TSelf
        ' Tested in the order true, then false. A nothing result, or a value outside 1, 2 and 4,
        ' gets pNothing.
        Dim lHandler As Action(Of TSelf) = If(isTrue(), pTrue, If(isFalse(), pFalse, pNothing))
        Return doWhen(lHandler IsNot Nothing, lHandler)
    End Function

    Protected Function resultNextAs(Of TSelf)(pTrue As Action(Of TSelf), pFalse As Action(Of TSelf), pNothingAs As EMNothingAs) As TSelf
        ' emTrue runs pTrue for a nothing result and emFalse runs pFalse. Any other EMNothingAs
        ' value passes a Nothing handler, so a nothing result runs neither.
        Return resultNextBy(pTrue, pFalse, If(pNothingAs = EMNothingAs.emTrue, pTrue, If(pNothingAs = EMNothingAs.emFalse, pFalse, Nothing)))
    End Function

    Protected Function setBitSelf(Of TSelf)(pBit As Integer, Optional pInfo As String = Nothing) As TSelf
        setResultBit(pBit, pInfo)
        Return asSelf(Of TSelf)()
    End Function

    ''' <summary>
    ''' A nothing result comes back as a copy holding pBit, so a shared instance is never changed;
    ''' any other result comes back as it is.
    ''' </summary>
    Protected Function nothingAs(Of TSelf)(pBit As Integer) As TSelf
        ' A true or false result is returned itself, unchanged.
        If Not isNothing() Then Return asSelf(Of TSelf)()
        ' MemberwiseClone is shallow, so the copy shares reference fields such as the sub-items,
        ' the extension dictionary and the custom data with the original.
        Dim lCopy = DirectCast(MemberwiseClone(), FunctionResultBase(Of TResult, TStatus, TValue))
        lCopy.setResultBit(pBit)
        Return lCopy.asSelf(Of TSelf)()
    End Function

    ''' <summary>
    ''' A copy with true and false swapped; nothing stays nothing.
    ''' </summary>
    Protected Function reversal(Of TSelf)() As TSelf
        Dim lCopy = DirectCast(MemberwiseClone(), FunctionResultBase(Of TResult, TStatus, TValue))
        ' Both tests read the original rather than the copy, so the first change to the copy
        ' cannot make the second test fire as well.
        If isTrue() Then lCopy.setResultBit(cFalse)
        If isFalse() Then lCopy.setResultBit(cTrue)
        Return lCopy.asSelf(Of TSelf)()
    End Function

    Protected Function newSelf(Of TSelf)() As TSelf
        ' Builds a fresh instance of the runtime type with none of this result's state. The type
        ' needs a public parameterless constructor.
        Return DirectCast(Activator.CreateInstance(Me.GetType()), TSelf)
    End Function

    ''' <summary>
    ''' A new TTarget with this result's true/false/nothing, info, exception, next step and, where
    ''' the value types agree, value.
    ''' </summary>
    Protected Function convertTo(Of TTarget As {IFunctionResult, New})() As TTarget
        Dim lTarget As New TTarget
        ' The bit goes through the target's own mResult setter, so the target maps 1, 2 and 4 onto
        ' its own result enum.
        lTarget.mResult = getResultBit()
        lTarget.mInfo = mInfo
        lTarget.mException = mException
        ' Copied through the contract, so a target whose status is an EMNextStep receives the step
        ' in its status.
        lTarget.mNext = mNext
        ' The value is copied only when the target implements the contract for this same TValue;
        ' otherwise the target keeps its default value.
        If TypeOf CObj(lTarget) Is IFunctionResult(Of TValue) Then DirectCast(CObj(lTarget), IFunctionResult(Of TValue)).mValue = mValue
        Return lTarget
    End Function

    ''' <summary>
    ''' The sub-items' results folded into this one: pBit is set when any sub-item has it (or, with
    ''' pOrNothing, is nothing), else the other of true and false.
    ''' </summary>
    Protected Function collectSubItems(Of TSelf)(pBit As Integer, pOrNothing As Boolean) As TSelf
        ' Nothing entries are skipped, and p.mResult is compared in its 1, 2 or 4 form. With an
        ' empty list, lFound is False. Example: for the any-false fold, [true, false] gives false;
        ' [true, nothing] gives true unless pOrNothing is set; and an empty list gives true.
        Dim lFound As Boolean = IFunctionResult_mSubItems.Any(Function(p) p IsNot Nothing AndAlso (p.mResult = pBit OrElse (pOrNothing AndAlso p.isNothing())))
        setResultBit(If(lFound, pBit, If(pBit = cTrue, cFalse, cTrue)))
        Return asSelf(Of TSelf)()
    End Function
#End Region

#Region "IFunctionResult"
    ''' <summary>
    ''' Writes through the contract go through setResultBit, so callers use 1, 2 and 4 whatever
    ''' TResult is.
    ''' </summary>
    Private Property IFunctionResult_mResult As Integer Implements IFunctionResult.mResult
        Get
            Return getResultBit()
        End Get
        Set(value As Integer)
            setResultBit(value)
        End Set
    End Property

    ''' <summary>
    ''' Used only when the status is not an EMNextStep.
    ''' </summary>
    Private _Next As EMNextStep
    ''' <summary>
    ''' The next step is mStatus where the status is an EMNextStep.
    ''' </summary>
    Public Property mNext As EMNextStep Implements IFunctionResult.mNext
        Get
            ' The getter tests the stored status at run time, so a status that is Nothing falls
            ' back to _Next. The setter tests TStatus itself.
            If TypeOf CObj(mStatus) Is EMNextStep Then Return CType(CObj(mStatus), EMNextStep)
            Return _Next
        End Get
        Set(value As EMNextStep)
            If GetType(TStatus) Is GetType(EMNextStep) Then mStatus = CType(CObj(value), TStatus) Else _Next = value
        End Set
    End Property
    Public Function isEndNext() As Boolean Implements IFunctionResult.isEndNext
        Return mNext = EMNextStep.nextEnd
    End Function
    Public Function isContinueNext() As Boolean Implements IFunctionResult.isContinueNext
        Return mNext = EMNextStep.nextContinue
    End Function
    Public Function isRetryNext() As Boolean Implements IFunctionResult.isRetryNext
        Return mNext = EMNextStep.nextRetry
    End Function

    Private Property IFunctionResult_mTime As DateTime Implements IFunctionResult.mTime
        Get
            Return mTime
        End Get
        Set(value As DateTime)
            mTime = value
        End Set
    End Property
    Private Property IFunctionResult_mInfo As String Implements IFunctionResult.mInfo
        Get
            Return mInfo
        End Get
        Set(value As String)
            mInfo = value
        End Set
    End Property
    Private Property IFunctionResult_mException As Exception Implements IFunctionResult.mException
        Get
            Return mException
        End Get
        Set(value As Exception)
            mException = value
        End Set
    End Property
    Private Property IFunctionResult_mMsgShowed As Boolean Implements IFunctionResult.mMsgShowed
        Get
            Return mMsgShowed
        End Get
        Set(value As Boolean)
            mMsgShowed = value
        End Set
    End Property
    Private Property IFunctionResult_mCallBack As ParameterizedThreadStart Implements IFunctionResult.mCallBack
        Get
            Return mCallBack
        End Get
        Set(value As ParameterizedThreadStart)
            mCallBack = value
        End Set
    End Property
    Private Property IFunctionResult_mCustomData As Object Implements IFunctionResult.mCustomData
        Get
            Return mCustomData
        End Get
        Set(value As Object)
            mCustomData = value
        End Set
    End Property
    Private Property IFunctionResult_mDictionary As Dictionary(Of String, Object) Implements IFunctionResult.mDictionary
        Get
            ' Created on first read, so the getter never returns Nothing, even after a Nothing was
            ' set or Dispose ran.
            If _Dictionary Is Nothing Then _Dictionary = New Dictionary(Of String, Object)
            Return _Dictionary
        End Get
        Set(value As Dictionary(Of String, Object))
            _Dictionary = value
        End Set
    End Property
    ''' <summary>
    ''' These five properties are stored only here and can be reached only through the contract.
    ''' </summary>
    Private Property IFunctionResult_mErrCode As String Implements IFunctionResult.mErrCode
    Private Property IFunctionResult_mReadonly As Boolean Implements IFunctionResult.mReadonly
    Private Property IFunctionResult_mMax As Integer Implements IFunctionResult.mMax
    Private Property IFunctionResult_mMin As Integer Implements IFunctionResult.mMin
    Private Property IFunctionResult_mStep As Integer Implements IFunctionResult.mStep

    Private Sub IFunctionResult_addExtend(pKey As String, pValue As Object) Implements IFunctionResult.addExtend, IFunctionResult(Of TResult, TStatus, TValue).addExtend
        addExtend(pKey, pValue)
    End Sub
    Private Function IFunctionResult_getExtend(pKey As String, Optional pDefault As Object = Nothing) As Object Implements IFunctionResult.getExtend, IFunctionResult(Of TResult, TStatus, TValue).getExtend
        Return getExtend(pKey, pDefault)
    End Function
    Private Function IFunctionResult_getExceptionInfo() As String Implements IFunctionResult.getExceptionInfo, IFunctionResult(Of TResult, TStatus, TValue).getExceptionInfo
        Return getExceptionInfo()
    End Function
    Private Function IFunctionResult_getInfoWithException() As String Implements IFunctionResult.getInfoWithException, IFunctionResult(Of TResult, TStatus, TValue).getInfoWithException
        Return getInfoWithException()
    End Function
    Private Sub IFunctionResult_setCustomData(Of TCustom)(pCustomData As TCustom) Implements IFunctionResult.setCustomData, IFunctionResult(Of TResult, TStatus, TValue).setCustomData
        setCustomData(pCustomData)
    End Sub
    Private Function IFunctionResult_getCustomData(Of TCustom)() As TCustom Implements IFunctionResult.getCustomData, IFunctionResult(Of TResult, TStatus, TValue).getCustomData
        Return getCustomData(Of TCustom)()
    End Function

    Private Function IFunctionResult_appendInfo(pInfo As String) As IFunctionResult Implements IFunctionResult.appendInfo
        ' Joined with no separator. When mInfo is Nothing or empty, pInfo simply replaces it.
        mInfo = If(String.IsNullOrEmpty(mInfo), pInfo, mInfo & pInfo)
        Return Me
    End Function
    Private Function IFunctionResult_appendInfoLine(pInfo As String) As IFunctionResult Implements IFunctionResult.appendInfoLine
        ' Same as appendInfo, but with a CR+LF line break between the old and new text.
        mInfo = If(String.IsNullOrEmpty(mInfo), pInfo, mInfo & vbCrLf & pInfo)
        Return Me
    End Function
    Private Function IFunctionResult_insertInfo(pInfo As String) As IFunctionResult Implements IFunctionResult.insertInfo
        ' Puts pInfo in front of the existing text, with no separator.
        mInfo = If(String.IsNullOrEmpty(mInfo), pInfo, pInfo & mInfo)
        Return Me
    End Function
    Private Function IFunctionResult_insertInfoLine(pInfo As String) As IFunctionResult Implements IFunctionResult.insertInfoLine
        mInfo = If(String.IsNullOrEmpty(mInfo), pInfo, pInfo & vbCrLf & mInfo)
        Return Me
    End Function

    Private Function IFunctionResult_toReversal() As IFunctionResult Implements IFunctionResult.toReversal
        ' Returns a swapped copy and leaves this instance as it is.
        Return reversal(Of IFunctionResult)()
    End Function

    ''' <summary>
    ''' The sub-items that are contract results.
    ''' </summary>
    Private Property IFunctionResult_mSubItems As List(Of IFunctionResult) Implements IFunctionResult.mSubItems
        Get
            ' A new list on each read, so adding to or removing from it does not change mSubItems.
            Return mSubItems.OfType(Of IFunctionResult)().ToList()
        End Get
        Set(value As List(Of IFunctionResult))
            ' Nothing clears the sub-items. Entries that are not of this exact generic contract
            ' type are silently dropped, and so are Nothing entries, because OfType skips them.
            mSubItems = If(value, New List(Of IFunctionResult)).OfType(Of IFunctionResult(Of TResult, TStatus, TValue))().ToList()
        End Set
    End Property
    Private Sub IFunctionResult_addTrueSubItem(pResult As IFunctionResult) Implements IFunctionResult.addTrueSubItem
        ' Only a true result of this same generic contract type is added; anything else is ignored
        ' without error.
        If pResult IsNot Nothing AndAlso pResult.isTrue() AndAlso TypeOf pResult Is IFunctionResult(Of TResult, TStatus, TValue) Then addSubItem(DirectCast(pResult, IFunctionResult(Of TResult, TStatus, TValue)))
    End Sub
    Private Sub IFunctionResult_addTrueOrNothingSubItem(pResult As IFunctionResult) Implements IFunctionResult.addTrueOrNothingSubItem
        ' As addTrueSubItem, but a nothing result is accepted too.
        If pResult IsNot Nothing AndAlso pResult.isTrueOrNothing() AndAlso TypeOf pResult Is IFunctionResult(Of TResult, TStatus, TValue) Then addSubItem(DirectCast(pResult, IFunctionResult(Of TResult, TStatus, TValue)))
    End Sub
    Private Function IFunctionResult_collectSubItemListAnyFalse() As IFunctionResult Implements IFunctionResult.collectSubItemListAnyFalse
        Return collectSubItems(Of IFunctionResult)(cFalse, False)
    End Function
    Private Function IFunctionResult_collectSubItemListAnyFalseOrNothing() As IFunctionResult Implements IFunctionResult.collectSubItemListAnyFalseOrNothing
        Return collectSubItems(Of IFunctionResult)(cFalse, True)
    End Function
    Private Function IFunctionResult_collectSubItemListAnyTrue() As IFunctionResult Implements IFunctionResult.collectSubItemListAnyTrue
        Return collectSubItems(Of IFunctionResult)(cTrue, False)
    End Function
    Private Function IFunctionResult_collectSubItemsResult() As IFunctionResult Implements IFunctionResult.collectSubItemsResult
        ' The same fold as collectSubItemListAnyFalse: false when any sub-item is false, otherwise
        ' true.
        Return collectSubItems(Of IFunctionResult)(cFalse, False)
    End Function

    ''' <summary>
    ''' Lets go of the sub-items, the extensions and the custom data.
    ''' </summary>
    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        ' Only these references are dropped. The result, info, status and value stay as they were.
        _SubItems = Nothing
        _Dictionary = Nothing
        mCustomData = Nothing
    End Sub
#End Region

#Region "IFunctionResult(Of TValue)"
    Private Property IFunctionResultT_mValue As TValue Implements IFunctionResult(Of TValue).mValue
        Get
            Return mValue
        End Get
        Set(value As TValue)
            mValue = value
        End Set
    End Property
    Private Function IFunctionResultT_getNew() As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).getNew
        ' A fresh instance of the same runtime type, not a copy of this one.
        Return newSelf(Of IFunctionResult(Of TValue))()
    End Function
    Private Function IFunctionResultT_getSelf() As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).getSelf
        ' The instance itself, so changes made through the returned reference change this result.
        Return Me
    End Function
    Private Function IFunctionResultT_nextDo(pHandler As Action(Of IFunctionResult(Of TValue))) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).nextDo
        ' The handler runs whatever the result is, unless it is Nothing.
        Return doWhen(True, pHandler)
    End Function
    Private Function IFunctionResultT_nextResult(pHandler As Func(Of IFunctionResult(Of TValue), IFunctionResult(Of TValue))) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).nextResult
        Return nextWhen(True, pHandler)
    End Function
    Private Function IFunctionResultT_trueNextResult(pHandler As Func(Of IFunctionResult(Of TValue), IFunctionResult(Of TValue))) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).trueNextResult
        Return nextWhen(isTrue(), pHandler)
    End Function
    Private Function IFunctionResultT_trueOrNothingNextResult(pHandler As Func(Of IFunctionResult(Of TValue), IFunctionResult(Of TValue))) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).trueOrNothingNextResult
        Return nextWhen(isTrueOrNothing(), pHandler)
    End Function
    Private Function IFunctionResultT_falseNextResult(pHandler As Func(Of IFunctionResult(Of TValue), IFunctionResult(Of TValue))) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).falseNextResult
        Return nextWhen(isFalse(), pHandler)
    End Function
    Private Function IFunctionResultT_falseOrNothingNextResult(pHandler As Func(Of IFunctionResult(Of TValue), IFunctionResult(Of TValue))) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).falseOrNothingNextResult
        Return nextWhen(isFalseOrNothing(), pHandler)
    End Function
    Private Function IFunctionResultT_nothingNextResult(pHandler As Func(Of IFunctionResult(Of TValue), IFunctionResult(Of TValue))) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).nothingNextResult
        Return nextWhen(isNothing(), pHandler)
    End Function
    Private Function IFunctionResultT_trueNext(pHandler As Action(Of IFunctionResult(Of TValue))) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).trueNext
        Return doWhen(isTrue(), pHandler)
    End Function
    Private Function IFunctionResultT_trueOrNothingNext(pHandler As Action(Of IFunctionResult(Of TValue))) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).trueOrNothingNext
        Return doWhen(isTrueOrNothing(), pHandler)
    End Function
    Private Function IFunctionResultT_falseNext(pHandler As Action(Of IFunctionResult(Of TValue))) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).falseNext
        Return doWhen(isFalse(), pHandler)
    End Function
    Private Function IFunctionResultT_falseOrNothingNext(pHandler As Action(Of IFunctionResult(Of TValue))) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).falseOrNothingNext
        Return doWhen(isFalseOrNothing(), pHandler)
    End Function
    Private Function IFunctionResultT_nothingNext(pHandler As Action(Of IFunctionResult(Of TValue))) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).nothingNext
        Return doWhen(isNothing(), pHandler)
    End Function
    Private Function IFunctionResultT_resultNext(pSuccessHandler As Action(Of IFunctionResult(Of TValue)), pFailHandler As Action(Of IFunctionResult(Of TValue)), Optional pNothingAs As EMNothingAs = EMNothingAs.emIgnore) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).resultNext
        ' With the default emIgnore, a nothing result runs neither handler.
        Return resultNextAs(pSuccessHandler, pFailHandler, pNothingAs)
    End Function
    Private Function IFunctionResultT_resultNext(pSuccessHandler As Action(Of IFunctionResult(Of TValue)), pFailHandler As Action(Of IFunctionResult(Of TValue)), pNothingHandler As Action(Of IFunctionResult(Of TValue))) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).resultNext
        Return resultNextBy(pSuccessHandler, pFailHandler, pNothingHandler)
    End Function
    Private Function IFunctionResultT_appendInfo(pInfo As String) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).appendInfo
        Return IFunctionResult_appendInfo(pInfo)
    End Function
    Private Function IFunctionResultT_appendInfoLine(pInfo As String) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).appendInfoLine
        Return IFunctionResult_appendInfoLine(pInfo)
    End Function
    Private Function IFunctionResultT_insertInfo(pInfo As String) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).insertInfo
        Return IFunctionResult_insertInfo(pInfo)
    End Function
    Private Function IFunctionResultT_insertInfoLine(pInfo As String) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).insertInfoLine
        Return IFunctionResult_insertInfoLine(pInfo)
    End Function
    Private Function IFunctionResultT_setFalse() As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).setFalse
        Return setBitSelf(Of IFunctionResult(Of TValue))(cFalse)
    End Function
    Private Function IFunctionResultT_setFalse(pInfo As String) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).setFalse
        Return setBitSelf(Of IFunctionResult(Of TValue))(cFalse, pInfo)
    End Function
    Private Function IFunctionResultT_setTrue() As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).setTrue
        Return setBitSelf(Of IFunctionResult(Of TValue))(cTrue)
    End Function
    Private Function IFunctionResultT_setTrue(pValue As TValue) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).setTrue
        ' The value is set before the state, and both go onto this instance.
        mValue = pValue
        Return setBitSelf(Of IFunctionResult(Of TValue))(cTrue)
    End Function
    Private Function IFunctionResultT_setNothing() As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).setNothing
        Return setBitSelf(Of IFunctionResult(Of TValue))(cNothing)
    End Function
    Private Function IFunctionResultT_setNothing(pInfo As String) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).setNothing
        Return setBitSelf(Of IFunctionResult(Of TValue))(cNothing, pInfo)
    End Function
    Private Function IFunctionResultT_throwIfFalse() As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).throwIfFalse
        ' A nothing result does not throw here; use throwIfFalseOrNothing for that.
        Return throwWhen(Of IFunctionResult(Of TValue))(isFalse())
    End Function
    Private Function IFunctionResultT_throwIfFalse(pInfo As String) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).throwIfFalse
        Return throwWhen(Of IFunctionResult(Of TValue))(isFalse(), pInfo)
    End Function
    Private Function IFunctionResultT_throwIfFalseOrNothing() As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).throwIfFalseOrNothing
        Return throwWhen(Of IFunctionResult(Of TValue))(isFalseOrNothing())
    End Function
    Private Function IFunctionResultT_throwIfFalseOrNothing(pInfo As String) As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).throwIfFalseOrNothing
        Return throwWhen(Of IFunctionResult(Of TValue))(isFalseOrNothing(), pInfo)
    End Function
    Private Function IFunctionResultT_nothingAsTrue() As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).nothingAsTrue
        ' A copy is made only when the result is nothing; a true or false result comes back as the
        ' same instance.
        Return nothingAs(Of IFunctionResult(Of TValue))(cTrue)
    End Function
    Private Function IFunctionResultT_nothingAsFalse() As IFunctionResult(Of TValue) Implements IFunctionResult(Of TValue).nothingAsFalse
        Return nothingAs(Of IFunctionResult(Of TValue))(cFalse)
    End Function
#End Region

End Class

''' <summary>
''' Thrown by throwIfFalse and its kin; it carries the result that was thrown, and its message is
''' the given text or the result's info.
''' </summary>
<Serializable>
Public Class FunctionResultException
    Inherits Exception

    ''' <summary>
    ''' Holds the same instance that was thrown, not a copy, so later changes to that result show
    ''' here.
    ''' </summary>
    Public ReadOnly mResult As IFunctionResult
    ' The text given to the throw; Nothing when the result's own info is the message.
    Public ReadOnly mInfo As String

    Public Sub New(pResult As IFunctionResult, Optional pInfo As String = Nothing)
        ' If() replaces only Nothing, so an empty pInfo gives an empty message. The result's
        ' exception becomes the InnerException.
        MyBase.New(If(pInfo, pResult.mInfo), pResult.mException)
        mResult = pResult
        mInfo = pInfo
    End Sub
End Class

End Namespace

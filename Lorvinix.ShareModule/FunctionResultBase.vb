' Holds the outcome of a call: a result code, an optional value, a status, an info message, an
' exception, a creation time and a list of child results. Every constructor stamps mTime. Status
' changes made through setStatus raise eStatusChanged, while the public mStatus setter stores the
' value without notifying anyone. Extra data can be attached as one untyped object or as keyed
' entries in a dictionary that is created on first use. Child results live in a list that the
' mSubItems property and the add and remove methods guard with mSubItemsLock.
Imports System.Threading
Imports Lorvinix.Contracts.Share
Imports Newtonsoft.Json

Namespace Lorvinix.ShareModule

''' <summary>
''' 方法结果基类
''' 同步 函数 所有 返回  类
''' </summary>
''' <typeparam name="TResult"></typeparam>
''' <typeparam name="TValue"></typeparam>
<Serializable, JsonObject(MemberSerialization.OptIn)>
Public MustInherit Class FunctionResultBase(Of TResult, TStatus, TValue)
    Implements Contracts.Share.IFunctionResult(Of TResult, TStatus, TValue)

    ''' <summary>
    ''' 代表 结果
    ''' 通常 是 枚举  作用
    ''' </summary>
    Public Property mResult() As TResult Implements Contracts.Share.IFunctionResult(Of TResult, TStatus, TValue).mResult

    ''' <summary>
    ''' 在 mResult = handleOK 时，代表 返回值
    ''' </summary>
    Public Property mValue() As TValue Implements Contracts.Share.IFunctionResult(Of TResult, TStatus, TValue).mValue

    ''' <summary>
    ''' 这个 函数 返回 的 时间，
    ''' 这个 时间  可以 使用 监控端 时间 来 校准
    ''' 决定了 在 自己 验证  接收到 数据后， 是否 继续 调用函数
    ''' </summary>
    Public Property mTime() As DateTime Implements Contracts.Share.IFunctionResult(Of TResult, TStatus, TValue).mTime

    ''' <summary>
    ''' 状态
    ''' </summary>
    Private _Status As TStatus

    ''' <summary>
    ''' The setter writes the backing field directly and raises no event, so code that needs
    ''' listeners notified must go through setStatus instead.
    ''' </summary>
    Public Property mStatus() As TStatus Implements Contracts.Share.IFunctionResult(Of TResult, TStatus, TValue).mStatus
        Get
            Return _Status
        End Get
        Set(value As TStatus)
            _Status = value
        End Set
    End Property

    Protected Sub raiseEventStatusChanged()
        ' The event argument carries the current _Status value, and the event fires on every call,
        ' even when the status has not changed.
        RaiseEvent eStatusChanged(Me, New TEventArg(Of TStatus)(_Status))
    End Sub

    ''' <summary>
    ''' 状态改变的 事件
    ''' </summary>
    Public Event eStatusChanged As EventHandler(Of TEventArg(Of TStatus))

    ''' <summary>
    ''' 信息  在 文本 情况下， 提示 时 用- 
    ''' </summary>
    Public Property mInfo() As String Implements Contracts.Share.IFunctionResult(Of TResult, TStatus, TValue).mInfo

    ''' <summary>
    ''' 回调
    ''' </summary>
    Public Property mCallBack() As ParameterizedThreadStart Implements Contracts.Share.IFunctionResult(Of TResult, TStatus, TValue).mCallBack

    ''' <summary>
    ''' 消息 是否 提示  过了 ，标记检查
    ''' </summary>
    Protected _MsgShowed As Boolean

    Public Property mMsgShowed() As Boolean Implements Contracts.Share.IFunctionResult(Of TResult, TStatus, TValue).mMsgShowed
        Get

            ' An empty or whitespace-only mInfo always reads as already shown, so a result with no
            ' message never counts as pending display; for example, mInfo " " with _MsgShowed
            ' False still returns True.
            If String.IsNullOrWhiteSpace(mInfo) Then Return True
            Return _MsgShowed
        End Get
        Set(value As Boolean)
            _MsgShowed = value
        End Set
    End Property

    ''' <summary>
    ''' 返回 的 异常
    ''' </summary>
    Public Property mException() As Exception Implements Contracts.Share.IFunctionResult(Of TResult, TStatus, TValue).mException

    ''' <summary>
    ''' 任意组合所需要的东西
    ''' </summary>
    Public mCustomData As Object

    ''' <summary>
    ''' 任意组合所需要的东西
    ''' </summary>
    Public _Dictionary As Dictionary(Of String, Object)

    ''' <summary>
    ''' TCustom only types the caller's argument; the value is stored as a plain Object.
    ''' </summary>
    Public Sub setCustomData(Of TCustom)(pCustomData As TCustom)
        Me.mCustomData = pCustomData
    End Sub

    Public Function getCustomData(Of TCustom)() As TCustom
        ' The stored Object is converted to TCustom on return, so asking for a type other than the
        ' stored one can throw at runtime, and nothing stored yields the default of TCustom.
        Return mCustomData
    End Function

    Public Sub addExtend(pKey As String, pValue As Object)
        ' The dictionary is created only on the first add, so getExtend must handle the case where
        ' it is still Nothing.
        If _Dictionary Is Nothing Then _Dictionary = New Dictionary(Of String, Object)

        ' Dictionary.Add throws on a duplicate or Nothing key, so each key can be added only once.
        _Dictionary.Add(pKey, pValue)
    End Sub

    Public Function getExtend(pKey As String, Optional pDefault As Object = Nothing) As Object
        If _Dictionary Is Nothing Then Return pDefault
        ' A missing key falls back to pDefault, but a key stored with the value Nothing returns
        ' Nothing rather than the default.
        If _Dictionary.ContainsKey(pKey) Then Return _Dictionary(pKey)

        Return pDefault
    End Function

    ''' <summary>
    ''' 获取 异常 提示 信息
    ''' </summary>
    ''' <returns></returns>
    Public Function getExceptionInfo() As String
        If mException IsNot Nothing Then
            Return mException.Message

        Else
            Return String.Empty

        End If
    End Function

    ''' <summary>
    ''' 获取 提示 信息   包含异常提示信息，
    ''' </summary>
    ''' <returns></returns>
    Public Overridable Function getInfoWithException() As String
        ' With mInfo "save" and an exception message "disk full", the result is "save:disk full";
        ' with no exception it is mInfo alone, which may be Nothing.
        Dim vExceptionInfo As String = getExceptionInfo
        If String.IsNullOrEmpty(vExceptionInfo) Then
            Return mInfo
        Else
            Return mInfo & ":" & vExceptionInfo
        End If
    End Function


    Public Sub New()
        ' mTime uses local time taken at construction.
        mTime = DateTime.Now
    End Sub

    Public Sub New(pResult As TResult)
        Me.mResult = pResult
        mTime = DateTime.Now
    End Sub

    Public Sub New(pResult As TResult, pStatus As TStatus)
        Me.mResult = pResult
        ' The status is written to the field directly, so constructing a result raises no
        ' eStatusChanged.
        _Status = pStatus
        mTime = DateTime.Now
    End Sub

    Public Sub New(pResult As TResult, pInfo As String)
        Me.mResult = pResult
        mInfo = pInfo
        mTime = DateTime.Now
    End Sub

    Public Sub New(pResult As TResult, pStatus As TStatus, pValue As TValue)
        ' Chaining to the result-and-status constructor sets the time and status there, and only
        ' the value is added here.
        Me.New(pResult, pStatus)
        Me.mValue = pValue
    End Sub

    Public Sub New(pResult As TResult, pValue As TValue)
        Me.mResult = pResult
        Me.mValue = pValue
        mTime = DateTime.Now
    End Sub

    Overridable Function getSelf() As FunctionResultBase(Of TResult, TStatus, TValue)
        Return Me
    End Function
    ''' <summary>
    ''' Implements the interface getSelf separately, so callers holding the interface get the same
    ''' instance back.
    ''' </summary>
    Overridable Function IFunctionResult_getSelf() As IFunctionResult(Of TResult, TStatus, TValue) _
        Implements IFunctionResult(Of TResult, TStatus, TValue).getSelf
        Return Me
    End Function

    ''' <summary>
    ''' The status is stored first so that handlers reading mStatus inside the event see the new
    ''' value.
    ''' </summary>
    Protected Sub setStatus(pStatus As TStatus)
        _Status = pStatus
        raiseEventStatusChanged()
    End Sub

    Public Overrides Function ToString() As String
        ' Pairs each property name with its value; a member that is Nothing formats as empty text,
        ' giving for example "mInfo:" with nothing after the colon.
        Return String.Format("{0}:{1},{2}:{3},{4}:{5},{6}:{7},{8}:{9}", _
                             "mResult", mResult, "mValue", mValue, "mStatus", mStatus, "mInfo", mInfo, "mTime", mTime)
    End Function

    ''' <summary>
    ''' 子项 列表 提示 信息 
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Property mSubListInfo As String Implements IFunctionResult.mSubListInfo

    ''' <summary>
    ''' 子项
    ''' </summary>
    Protected _SubItems As List(Of IFunctionResult(Of TResult, TStatus, TValue))


    ''' <summary>
    ''' mSubItems  的 锁，
    ''' </summary>
    Public mSubItemsLock As Object = New Object

    ''' <summary>
    ''' 子项
    ''' </summary>
    ''' <returns></returns>
    Public Property mSubItems As List(Of IFunctionResult(Of TResult, TStatus, TValue))
        Get
            SyncLock mSubItemsLock
                ' The list is created lazily under the lock, so concurrent first reads share one
                ' instance. The returned list is the live instance, and callers who enumerate it
                ' should hold mSubItemsLock themselves to exclude the add and remove methods.
                If _SubItems Is Nothing Then _SubItems = New List(Of IFunctionResult(Of TResult, TStatus, TValue))
                Return _SubItems
            End SyncLock
        End Get
        Set(value As List(Of IFunctionResult(Of TResult, TStatus, TValue)))
            SyncLock mSubItemsLock
                ' Setting Nothing is allowed; the next read then creates a fresh empty list.
                _SubItems = value
            End SyncLock
        End Set
    End Property
    ''' <summary>
    ''' 增加一个 子项
    ''' </summary>
    ''' <param name="pResult"></param>
    Public Sub addSubItem(pResult As IFunctionResult(Of TResult, TStatus, TValue))
        SyncLock mSubItemsLock
            ' SyncLock is reentrant on the same thread, so taking mSubItemsLock here and again
            ' inside the mSubItems getter does not block.
            mSubItems.Add(pResult)
        End SyncLock
    End Sub
    ''' <summary>
    ''' 增加 多个子项
    ''' </summary>
    ''' <param name="pResults"></param>
    Public Sub addSubItems(pResults As IFunctionResult(Of TResult, TStatus, TValue)())
        SyncLock mSubItemsLock
            ' AddRange throws if pResults is Nothing and keeps the order of the given items.
            mSubItems.AddRange(pResults)
        End SyncLock
    End Sub
    Public Sub addSubItems(pResults As List(Of IFunctionResult(Of TResult, TStatus, TValue)))
        SyncLock mSubItemsLock
            mSubItems.AddRange(pResults)
        End SyncLock
    End Sub
    ''' <summary>
    ''' 删除一个 子项
    ''' </summary>
    ''' <param name="pResult"></param>
    Public Sub removeSubItem(pResult As IFunctionResult(Of TResult, TStatus, TValue))
        SyncLock mSubItemsLock
            ' Only the first item equal to pResult is removed, and an item that is not present is
            ' ignored.
            If mSubItems.Contains(pResult) Then
                mSubItems.Remove(pResult)
            End If
        End SyncLock
    End Sub
End Class


End Namespace

' Tracks the quality of one numeric value: an EMDataStatus bit-flag word with a message per set
' flag, the current and backup value, and the times the value and status last changed. Incoming
' values pass through the set* methods into innerSetValue or innerSetPropertyValue and then into
' pushAndBackValueAndCheckRange. That method moves the old value into the backup, runs
' checkRangeAndOverTime and raises the value events. Flag changes go through three levels: public
' methods snapshot the old word in _pOldStatus, the *Second methods apply the exclusion rules, and
' the *Third methods write bits and messages. raiseEventStatusChanged then compares against that
' snapshot. After bindDataFieldRangAndOvertime, the system timer's eOverMinute event reruns the
' range and timeout check until Dispose detaches it.
Imports System.ComponentModel
Imports System.Reflection
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModel
Imports Newtonsoft.Json

''' <summary>
''' 数据状态字处理类。
''' </summary>
''' <remarks></remarks>
<Serializable, JsonObject(Newtonsoft.Json.MemberSerialization.OptIn)>
Public Class DataStatusManage
    Implements IEqualityComparer(Of DataStatusManage), IArm, ICloneable

    ''' <summary>
    ''' Every SyncLock in this class uses this object, and it is also the Monitor behind beginEdit,
    ''' tryBeginEdit and endEdit. Monitor is reentrant, so a thread holding the edit lock can still
    ''' call members that take SyncLock mLock, while other threads wait.
    ''' </summary>
    Protected mLock As New Object
    ''' <summary>
    ''' 进入编辑锁
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub beginEdit()
        ' Blocks until the lock is free; each call must be matched by endEdit on the same thread,
        ' or other threads stay blocked on every locked member.
        Threading.Monitor.Enter(mLock)
    End Sub
    ''' <summary>
    ''' 尝试在指定毫秒内进入编辑锁
    ''' </summary>
    ''' <param name="pMSTimeout">超时毫秒数</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function tryBeginEdit(ByVal pMSTimeout As Integer) As Boolean
        ' Returns False when the lock is not obtained within pMSTimeout milliseconds; in that case
        ' endEdit must not be called. A timeout of 0 tries once without waiting.
        Return Threading.Monitor.TryEnter(mLock, pMSTimeout)
    End Function
    ''' <summary>
    ''' 退出编辑锁
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub endEdit()
        ' Monitor.Exit throws SynchronizationLockException when the calling thread does not hold
        ' mLock, so call this only after beginEdit or after a tryBeginEdit that returned True.
        Threading.Monitor.Exit(mLock)
    End Sub
    ''' <summary>
    ''' 值状态
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty(), DisplayName("mValueStatus")>
    Public Property mValueStatus() As EMDataStatus
        Get
            Return _ValueStatus
        End Get
        Set(ByVal value As EMDataStatus)
            _ValueStatus = value
        End Set
    End Property
    ''' <summary>
    ''' Combined with Or and tested with And throughout, so it holds several EMDataStatus flags at
    ''' once, normally with one _StatusList entry per set flag.
    ''' </summary>
    Private _ValueStatus As EMDataStatus
    ''' <summary>
    ''' 状态对应的信息字典
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty(), DisplayName("mStatusList")>
    Public Property mStatusList() As Dictionary(Of EMDataStatus, String)
        Get
            SyncLock mLock
                If _StatusList Is Nothing Then
                    _StatusList = New Dictionary(Of EMDataStatus, String)
                End If
                ' Hands out a copy built under the lock, so callers can enumerate or change it
                ' without touching the internal dictionary; a missing dictionary is created first,
                ' so the getter never returns Nothing.
                Return _StatusList.ToDictionary(Function(p) p.Key, Function(p) p.Value)
            End SyncLock
        End Get
        Set(ByVal pV As Dictionary(Of EMDataStatus, String))
            ' Stores the given dictionary itself rather than a copy, and does so without taking
            ' mLock.
            _StatusList = pV
        End Set
    End Property
    ''' <summary>
    ''' Message per single flag of the status word: written by addSingleStatusThird and
    ''' addStatusThird, and pruned by removeStatusSecond.
    ''' </summary>
    Private _StatusList As Dictionary(Of EMDataStatus, String)
    ''' <summary>
    ''' 值最后一次接收到的时间
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty(), DisplayName("mValueTime")>
    Public Property mValueTime() As Nullable(Of DateTime)
        Get
            Return _ValueTime
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _ValueTime = value
        End Set
    End Property
    ''' <summary>
    ''' Time the last value was received. innerSetValue stamps it even when the value is unchanged,
    ''' and checkRangeAndOverTime measures the timeout from it.
    ''' </summary>
    Private _ValueTime As Nullable(Of DateTime)
    Public Sub setValueTime(ByVal pDateTime As Nullable(Of DateTime))
        mValueTime = pDateTime
    End Sub
    Public Sub setValueTimeNow()
        ' Refreshing only this time restarts the overtime measurement without touching mNowValue
        ' or raising events.
        mValueTime = Date.Now
    End Sub
    ''' <summary>
    ''' 状态发生变化的时间
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty(), DisplayName("mStatusTime")>
    Public Property mStatusTime() As Nullable(Of DateTime)
        Get
            Return _StatusTime
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _StatusTime = value
        End Set
    End Property
    ''' <summary>
    ''' Stamped when a flag is newly set (addSingleStatusThird, initStatus) and when setStatus
    ''' replaces the word. Each removeStatusSecond call stamps it too, through the property, even if
    ''' none of the bits was set.
    ''' </summary>
    Private _StatusTime As Nullable(Of DateTime)
    ''' <summary>
    ''' 备用值
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty(), DisplayName("mBackValue")>
    Public Property mBackValue() As String
        Get
            Return _BackValue
        End Get
        Set(ByVal value As String)
            _BackValue = value
        End Set
    End Property
    ''' <summary>
    ''' Text form of the value before the latest change. backValue and removeManualValue parse it
    ''' back as a double, so only numeric text can be restored.
    ''' </summary>
    Private _BackValue As String
    ''' <summary>
    ''' 当前值
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty(), DisplayName("mNowValue")>
    Public Property mNowValue() As Nullable(Of Double)
        Get
            Return _NowValue
        End Get
        Set(ByVal value As Nullable(Of Double))
            _NowValue = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing means no value has been received yet or the last value received was Nothing.
    ''' </summary>
    Private _NowValue As Nullable(Of Double)
    ''' <summary>
    ''' 备用值发生时间
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty(), DisplayName("mBackValueTime")>
    Public Property mBackValueTime() As Nullable(Of DateTime)
        Get
            Return _BackValueTime
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _BackValueTime = value
        End Set
    End Property
    ''' <summary>
    ''' Stamped whenever a backup is stored; removeManualValue restores the backup only while this
    ''' is less than 60 minutes old.
    ''' </summary>
    Private _BackValueTime As Nullable(Of DateTime)
    ''' <summary>
    ''' 超时时间，默认为0秒
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty(), DisplayName("mOvertimeSecond")>
    Public Property mOvertimeSecond() As Integer = 0
    ''' <summary>
    ''' 状态发生变化引起事件
    ''' </summary>
    ''' <remarks></remarks>
    Public Event eStatusChanged As EventHandler
    ''' <summary>
    ''' 值发生变化后引起事件。
    ''' </summary>
    ''' <remarks></remarks>
    Public Event eValueChanged As EventHandler(Of ValueEventArgs(Of Nullable(Of Double)))
    ''' <summary>
    ''' 设置活动状态，设置为正常状态，并更新值和清空保存的值
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub setActiveAndValue(ByRef pOldValue As Nullable(Of Double), ByVal pNewValue As Object)
        If mDisposed Then
            Return
        End If
        ' No checkBeforeReceive runs here, so a fixed or manualValue value is overwritten and
        ' Nothing clears the value. setActiveStatus first removes the invalid flags and raises its
        ' own change event.
        setActiveStatus()
        innerSetValue(pOldValue, pNewValue)
        ' Raises again only if the word differs from the most recent _pOldStatus snapshot; the
        ' range check inside innerSetValue may have refreshed that snapshot.
        raiseEventStatusChanged(True)
    End Sub
    ''' <summary>
    ''' (偷懒写法，不复制正常值不处理)设置正常状态，设置为正常状态，并更新值和清空保存的值
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub setNormalValue(ByRef pOldValue As Nullable(Of Double), ByVal pNewValue As Double)
        If mDisposed Then
            Return
        End If
        ' The snapshot is taken before setStatus, which drops every other flag including
        ' manualValue and fixed, so the final event fires only if the word really changed.
        _pOldStatus = mValueStatus
        setStatus(EMDataStatus.normal, "")
        innerSetValue(pOldValue, pNewValue)
        raiseEventStatusChanged(True)
    End Sub
    ''' <summary>
    ''' 设置新值，并保存旧值。不更改状态。
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub innerSetValue(ByRef pOldValue As Nullable(Of Double), ByVal pNewValue As Object)
        If mDisposed Then
            Return
        End If
        mValueTime = Date.Now
        Dim lTempNewValue As Nullable(Of Double) = If(pNewValue Is Nothing, New Nullable(Of Double)(), Convert.ToDouble(pNewValue))
        ' Whichever branch runs, pOldValue ends equal to the new value: it is overwritten when
        ' either side is empty or the two differ, and is already equal otherwise. Example:
        ' pOldValue 1.5 and pNewValue 2 give 2.0.
        If Not pOldValue.HasValue OrElse pNewValue Is Nothing Then
            pOldValue = lTempNewValue
        Else
            If pOldValue.Value <> lTempNewValue Then
                pOldValue = lTempNewValue
            End If
        End If
        '计算值是否超限
        pushAndBackValueAndCheckRange(lTempNewValue)
    End Sub
    ''' <summary>
    ''' 移动值、备用值、检查超限
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub pushAndBackValueAndCheckRange(ByVal pNewValue As Nullable(Of Double))
        ' Runs when either side is Nothing or the values differ, so an equal non-null value causes
        ' no backup, check or event, while two Nothing values still pass. Example: mNowValue 1.5
        ' and new 2.0 make mBackValue "1.5", stamp mBackValueTime and set mNowValue to 2.0.
        If mNowValue Is Nothing OrElse pNewValue Is Nothing OrElse mNowValue <> pNewValue Then
            ' A previous Nothing is not backed up, so the older backup and its time stay in place.
            If mNowValue IsNot Nothing Then
                mBackValue = mNowValue.ToString()
                mBackValueTime = Date.Now
            End If
            '设置当前值
            mNowValue = pNewValue
            '检查超限
            checkRangeAndOverTime(Me, EventArgs.Empty)
            '发生事件
            raiseValueEvents()
        End If
    End Sub
    ''' <summary>
    ''' 反射设置字段的值，并保存旧值。不更改状态。
    ''' </summary>
    ''' <param name="pDataObject">字段所属实体类</param>
    ''' <param name="pValueProperty">字段属性信息</param>
    ''' <param name="pNewValue">字段新值</param>
    ''' <remarks></remarks>
    Private Sub innerSetPropertyValue(ByVal pDataObject As Object, ByVal pValueProperty As Reflection.PropertyInfo, ByVal pNewValue As Nullable(Of Double))
        If mDisposed Then
            Return
        End If
        If pDataObject Is Nothing Then Return
        If pValueProperty Is Nothing Then Return
        ' Backs up the entity property's current value as text. If mNowValue holds a different
        ' non-null value, pushAndBackValueAndCheckRange below overwrites this backup with
        ' mNowValue.
        mBackValue = CType(pValueProperty.GetValue(pDataObject, Nothing), String)
        mBackValueTime = Date.Now
        mValueTime = Date.Now
        ' The entity is written before mNowValue moves, so when this is the bound property, the
        ' range check inside pushAndBackValueAndCheckRange reads the new value.
        pValueProperty.SetValue(pDataObject, pNewValue, Nothing)
        pushAndBackValueAndCheckRange(pNewValue)
    End Sub
    ''' <summary>
    ''' 设置活动状态，并设置值
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub setActiveAndValue(ByVal pDataObject As Object, ByVal pValueProperty As Reflection.PropertyInfo, ByVal pNewValue As Object)
        If mDisposed Then
            Return
        End If
        ' A fixed or manualValue status cancels, and Nothing fails without a status change. An
        ' infinite or NaN value fails after exceptionValue is added. In every refused case nothing
        ' is written.
        Dim lResult = checkBeforeReceive(pNewValue)
        If lResult.mResult <> EMHandleResult.handleOK Then
            Return
        End If
        setActiveStatus()
        innerSetPropertyValue(pDataObject, pValueProperty, Convert.ToDouble(pNewValue))
    End Sub
    ''' <summary>
    ''' 仅设置值，如果值发生变化，引发值变化事件，不更改状态
    ''' </summary>
    ''' <param name="pOldValue"></param>
    ''' <param name="pNewValue"></param>
    ''' <remarks></remarks>
    Public Sub setValueOnly(ByRef pOldValue As Nullable(Of Double), ByVal pNewValue As Object)
        If mDisposed Then
            Return
        End If
        ' Only checkValue applies, so unlike checkBeforeReceive, a fixed or manualValue status
        ' does not stop the write.
        Dim lResult = checkValue(pNewValue)
        If lResult.mResult <> EMHandleResult.handleOK Then
            Return
        End If
        innerSetValue(pOldValue, Convert.ToDouble(pNewValue))
        raiseEventStatusChanged(True)
    End Sub
    ''' <summary>
    ''' 锁定或手工造成值锁定了，没法更改
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function valueLocked() As Boolean
        ' Either flag counts as locked; checkBeforeReceive cancels incoming values on the same two
        ' flags.
        If containStatus(EMDataStatus.fixed) OrElse containStatus(EMDataStatus.manualValue) Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' 新集合、视图接收到值进行设置前必须要进行检查。不设置状态。
    ''' 手工值、锁定值不能被设置，不设置状态。
    ''' 检查接收到的值有效性，允许设置返回false。源值无效，对于非集合，不设置状态。
    ''' </summary>
    ''' <param name="pValueObject"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function checkBeforeReceive(ByVal pValueObject As Object) As HandleResult(Of String)
        ' handleCancel marks a refusal because of the status, while checkValue returns handleFail
        ' for a bad value, so callers can tell the two apart.
        If containStatus(EMDataStatus.fixed) Then
            Return New HandleResult(Of String)(EMHandleResult.handleCancel, "被锁定")
        End If
        If containStatus(EMDataStatus.manualValue) Then
            Return New HandleResult(Of String)(EMHandleResult.handleCancel, "为手工值")
        End If
        Return checkValue(pValueObject)
    End Function
    ''' <summary>
    ''' 公共检查代码
    ''' </summary>
    ''' <param name="pValueObject"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function checkValue(ByVal pValueObject As Object) As HandleResult(Of String)
        ' Nothing fails without touching the status.
        If pValueObject Is Nothing Then
            Return New HandleResult(Of String)(EMHandleResult.handleFail, "为NULL值")
        End If
        Dim lDouble = Convert.ToDouble(pValueObject)
        If Double.IsInfinity(lDouble) OrElse Double.IsNaN(lDouble) Then
            ' The only check that changes the status: adding exceptionValue clears reolution, zero
            ' and timeout and may raise a status event.
            addSingleStatus(EMDataStatus.exceptionValue, "无效的数值")
            Return New HandleResult(Of String)(EMHandleResult.handleFail, "无效的数值")
        End If
        Return New HandleResult(Of String)(EMHandleResult.handleOK)
    End Function
    Public Sub backValue(ByRef pValueToRef As Nullable(Of Double))
        ' Restores the backup as the current value, leaving mBackValue, mValueTime and the flags
        ' as they are; an empty or non-numeric backup changes nothing and raises nothing.
        If Not String.IsNullOrEmpty(mBackValue) AndAlso IsNumeric(mBackValue) Then
            mNowValue = Convert.ToDouble(mBackValue)
            pValueToRef = mNowValue
            checkRangeAndOverTime(Me, EventArgs.Empty)
            raiseValueEvents()
        End If
    End Sub
    ''' <summary>
    ''' 只引发值变化事件。
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub raiseValueEvents()
        ' A disposed instance raises nothing. The event carries mNowValue and mValueTime, falling
        ' back to the current time when no receive time was recorded.
        If mDisposed Then
            Return
        End If
        '兼容老的处理方式
        RaiseEvent eValueChanged(Me, New ValueEventArgs(Of Double?)(Me.mNowValue, If(Me.mValueTime Is Nothing, Date.Now, Me.mValueTime.Value)))
        ' The bound entity, if any, is notified after the event handlers have run.
        Me.sendPropertyChanged()
    End Sub
    ''' <summary>
    ''' 默认构造函数
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' Each constructor chains here, so _StatusList exists from the start until Dispose.
        _StatusList = New Dictionary(Of EMDataStatus, String)
    End Sub
    ''' <summary>
    ''' 绑定实体类
    ''' </summary>
    ''' <param name="pDataObject">实体类</param>
    ''' <remarks></remarks>
    Public Sub contextObject(ByVal pDataObject As EntityNotifyableBase)
        ' Binds only the entity; with no property bound, sendPropertyChanged passes an empty
        ' property name.
        _DataObject = pDataObject
    End Sub
    ''' <summary>
    ''' 可初始化状态的构造函数
    ''' </summary>
    ''' <param name="pStatus">状态</param>
    ''' <param name="pMessage">信息</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pStatus As EMDataStatus, ByVal pMessage As String)
        Me.New()
        ' setStatus replaces the word with pStatus and stores pMessage, or the default text, for
        ' each member in it; no event is raised.
        setStatus(pStatus, pMessage)
    End Sub
    ''' <summary>
    ''' 可初始化状态/超时时间构造函数
    ''' </summary>
    ''' <param name="pStatus"></param>
    ''' <param name="pMessage"></param>
    ''' <param name="pOvertimeMinute">超时时间。单位为分钟。默认为0分钟</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pStatus As EMDataStatus, ByVal pMessage As String, ByVal pOvertimeMinute As Integer)
        Me.New(pStatus, pMessage)
        ' Converts minutes to seconds: 5 gives mOvertimeSecond 300, and 0 leaves the overtime
        ' check off.
        mOvertimeSecond = pOvertimeMinute * 60
    End Sub
    ''' <summary>
    ''' 绑定范围设置信息。从配置文件读取，监控属性值，超限引出状态。同时设置默认超时时间。
    ''' </summary>
    ''' <param name="pFieldPropertyInfo">信息</param>
    ''' <param name="pRangAndOverTime">范围配置信息</param>
    ''' <remarks></remarks>
    Public Sub bindDataFieldRangAndOvertime(ByVal pDataObject As EntityNotifyableBase, ByVal pFieldPropertyInfo As Reflection.PropertyInfo, ByVal pRangAndOverTime As ETRangConfig)
        If disposedValue Then
            Return
        End If
        Me._DataObject = pDataObject
        Me._ValuePropertyInfo = pFieldPropertyInfo
        Me._RangAndOverTime = pRangAndOverTime
        If Me._RangAndOverTime IsNot Nothing Then
            ' fOverTime is taken as seconds without conversion; while a manual value is active,
            ' the timeout set by setManualValue is kept.
            If _RangAndOverTime.fOverTime.HasValue AndAlso Me.notContainStatus(EMDataStatus.manualValue) Then
                mOvertimeSecond = _RangAndOverTime.fOverTime.GetValueOrDefault()
            End If
        End If
        ' From here on, each eOverMinute event of the system timer reruns the check until Dispose
        ' removes the handler.
        AddHandler MyHub.mBase.mSystemTimer.eOverMinute, AddressOf Me.checkRangeAndOverTime
        '初始化值异常
        checkRangeAndOverTime(Me, EventArgs.Empty)
        ' Raised without comparison, so listeners see the initial state even when the check
        ' changed nothing.
        raiseEventStatusChanged(False)
    End Sub
    ''' <summary>
    ''' Property of the bound entity; checkRangeAndOverTime reads its value and sendPropertyChanged
    ''' reports its name.
    ''' </summary>
    Private _ValuePropertyInfo As Reflection.PropertyInfo
    ''' <summary>
    ''' 检查量程范围配置信息
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub checkRangeAndOverTime(ByVal sender As Object, ByVal e As EventArgs)
        If disposedValue Then
            Return
        End If
        ' Until the global configuration is ready, neither the timeout nor the range is evaluated
        ' and the status stays as it is.
        If MyHub.mBase.mGlobalProperty.mSystemConfigOK = False Then
            '系统配置没有完成初始化
            Return
        End If
        ' Snapshot for the Finally block. The add and remove calls below run with status events
        ' disabled, and one event is raised at the end only if the word differs from this
        ' snapshot.
        Dim lPStatus = mValueStatus
        Try
            _disableStatusChangedEvent = True
            Dim lNewValueObject As Object
            '检查是否超时，默认超时时间0，不会超时
            If mOvertimeSecond > 0 AndAlso mValueTime IsNot Nothing Then
                Dim lTotalIntervalms = DateTime.Now.Subtract(mValueTime).TotalSeconds
                If lTotalIntervalms > mOvertimeSecond Then
                    addSingleStatusSecond(EMDataStatus.overtime)
                Else
                    removeStatus(EMDataStatus.overtime, False)
                End If
            Else
                If containStatus(EMDataStatus.overtime) Then
                    removeStatus(EMDataStatus.overtime, False)
                End If
            End If
            '检查是否超过量程范围，默认无配置，不检查
            If _RangAndOverTime Is Nothing OrElse _DataObject Is Nothing OrElse _ValuePropertyInfo Is Nothing Then
                Return
            Else
                lNewValueObject = _ValuePropertyInfo.GetValue(_DataObject, Nothing)
            End If
            ' A property value that is Nothing or not numeric leaves the range flags as they are.
            If lNewValueObject Is Nothing OrElse Not IsNumeric(lNewValueObject) Then
                Return
            End If
            Dim lNewValue = CType(lNewValueObject, Double)
            '检查值
            If Me._RangAndOverTime.fSafeMin IsNot Nothing Then
                If lNewValue < Me._RangAndOverTime.fSafeMin Then
                    addSingleStatusSecond(EMDataStatus.la, "超过最低安全范围值")
                Else
                    removeStatus(EMDataStatus.la, True)
                End If
            End If
            If Me._RangAndOverTime.fMin IsNot Nothing Then
                If lNewValue < Me._RangAndOverTime.fMin Then
                    addSingleStatusSecond(EMDataStatus.ll, "超过最低范围值")
                Else
                    removeStatus(EMDataStatus.ll, True)
                End If
            End If
            ' The upper side follows the same pattern: ha and hh exclude each other, so a value
            ' above both fSafeMax and fMax ends with hh only.
            If Me._RangAndOverTime.fSafeMax IsNot Nothing Then
                If lNewValue > Me._RangAndOverTime.fSafeMax Then
                    addSingleStatusSecond(EMDataStatus.ha, "超过最高安全范围值")
                Else
                    removeStatus(EMDataStatus.ha, True)
                End If
            End If
            If Me._RangAndOverTime.fMax IsNot Nothing Then
                If lNewValue > Me._RangAndOverTime.fMax Then
                    addSingleStatusSecond(EMDataStatus.hh, "超过最高范围值")
                Else
                    removeStatus(EMDataStatus.hh, True)
                End If
            End If
        Finally
            ' Re-enabled before raising, otherwise raiseEventStatusChanged would suppress this
            ' summary event.
            _disableStatusChangedEvent = False
            ' Intermediate flips within one run, such as removing and re-adding the same flag on
            ' each check, are not reported when the final word equals the snapshot.
            If lPStatus <> Me.mValueStatus Then
                raiseEventStatusChanged()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' 设置单一状态
    ''' </summary>
    ''' <param name="pMessage"></param>
    ''' <remarks></remarks>
    Public Sub setNormalMessage(ByVal pMessage As String)
        If mDisposed Then
            Return
        End If
        SyncLock mLock
            ' Goes through addSingleStatusSecond. If normal is not yet set, setStatus replaces the
            ' whole word with normal; if it is set, only a differing message is stored.
            addSingleStatus(EMDataStatus.normal, pMessage)

        End SyncLock
    End Sub
    ''' <summary>
    ''' 主要初始化生成状态用，仅初始生成时，进行设置。
    ''' 先清除，再增加单一中间状态。
    ''' </summary>
    ''' <param name="pStatus"></param>
    ''' <param name="pMessage"></param>
    ''' <remarks></remarks>
    Protected Sub setStatus(ByVal pStatus As EMDataStatus, Optional ByVal pMessage As String = "")
        ' Replaces the word entirely rather than adding to it, then rebuilds the messages for the
        ' members of pStatus. No event is raised here; callers decide.
        mValueStatus = pStatus
        _StatusTime = Date.Now
        SyncLock mLock
            If _StatusList Is Nothing Then
                _StatusList = New Dictionary(Of EMDataStatus, String)
            Else
                _StatusList.Clear()
            End If
        End SyncLock
        addStatusThird(pStatus, pMessage)
    End Sub
    ''' <summary>
    ''' 继承添加单级状态。
    ''' </summary>
    ''' <param name="pStatus"></param>
    ''' <param name="pMessage"></param>
    ''' <remarks></remarks>
    Protected Sub initStatus(ByVal pStatus As EMDataStatus, Optional ByVal pMessage As String = "")
        ' Unlike setStatus, keeps existing flags and ORs pStatus in. The status time moves only
        ' when a new bit is set, and no exclusion rules or events apply.
        _pOldStatus = mValueStatus
        If ((mValueStatus And pStatus) = 0) Then
            mValueStatus = mValueStatus Or pStatus
            _StatusTime = Date.Now
        End If
        addStatusThird(pStatus, pMessage)
    End Sub
    ''' <summary>
    ''' 尝试设置状态，如果有锁定则不能设置
    ''' </summary>
    ''' <param name="pStatus"></param>
    ''' <param name="pMessage"></param>
    ''' <remarks></remarks>
    Public Function trySetStatus(ByVal pStatus As EMDataStatus, Optional ByVal pMessage As String = "") As Boolean
        If mDisposed Then
            Return False
        End If
        ' A manual value blocks every status except manualValue itself, which may replace it with
        ' a new message.
        If pStatus <> EMDataStatus.manualValue AndAlso containStatus(EMDataStatus.manualValue) Then
            Return False
        End If
        ' setStatus discards every other flag, so this is a full reset to pStatus, and the event
        ' is raised without comparing to the old word.
        setStatus(pStatus, pMessage)
        raiseEventStatusChanged()
        Return True
    End Function
    ''' <summary>
    ''' 增加多级状态，逐步分解多级状态，添加单级状态。
    ''' </summary>
    ''' <param name="pAddStatus">多级状态</param>
    ''' <param name="pStatusString">各个单级状态的描述</param>
    ''' <remarks></remarks>
    Public Function addMultiStatus(ByVal pAddStatus As EMDataStatus, Optional ByVal pStatusString As String = Nothing) As Boolean
        If disposedValue Then
            Return False
        End If
        Me._pOldStatus = mValueStatus
        Dim lSingleStatus As EMDataStatus
        ' Walks the members of EMDataStatus and filters out the enum's own value field by its
        ' type. Each member overlapping pAddStatus goes through addSingleStatusSecond, so
        ' exclusions apply member by member; passing ha Or hh leaves whichever is processed last.
        For Each lfield In GetType(EMDataStatus).GetFields()
            If lfield.FieldType Is GetType(EMDataStatus) Then
                lSingleStatus = CType(lfield.GetValue(GetType(EMDataStatus)), EMDataStatus)
                If (lSingleStatus And pAddStatus) > 0 Then
                    addSingleStatusSecond(lSingleStatus, pStatusString)
                End If
            End If
        Next
        raiseEventStatusChanged(True)
        Return True
    End Function
    ''' <summary>
    ''' 逐步添加单级状态。不清除原有状态字节。相同状态仅保存最后一个状态描述。
    ''' </summary>
    ''' <param name="pAddSingleStatus">枚举描述。</param>
    ''' <param name="pStatusString"></param>
    ''' <remarks></remarks>
    Public Function addSingleStatus(ByVal pAddSingleStatus As EMDataStatus, Optional ByVal pStatusString As String = Nothing) As Boolean
        If disposedValue Then
            Return False
        End If
        Me._pOldStatus = mValueStatus
        Dim lCount As Integer = 0
        ' Counts the members overlapping the argument, so a composite such as la Or ll throws
        ' before anything changes.
        For Each lfield In GetType(EMDataStatus).GetFields()
            If lfield.FieldType Is GetType(EMDataStatus) Then
                Dim litem = CType(lfield.GetValue(GetType(EMDataStatus)), EMDataStatus)
                If (litem And pAddSingleStatus) > 0 Then
                    lCount = lCount + 1
                    If lCount > 1 Then
                        Throw New Exception("addSingleStatus方法，只支持单一枚举，不支持复合枚举值")
                    End If
                End If
            End If
        Next
        addSingleStatusSecond(pAddSingleStatus, pStatusString)
        raiseEventStatusChanged(True)
        Return True
    End Function
    ''' <summary>
    ''' 设置手工值。设置值，清空原有值状态，设置手动
    ''' </summary>
    ''' <param name="pPropertyInfo">字段属性信息</param>
    ''' <param name="pObject">字段所属实体类</param>
    ''' <param name="pNewValue">新值</param>
    ''' <param name="pOvertimeMinute">超时时间。单位为分钟。</param>
    ''' <param name="pManualInfo">状态描述</param>
    ''' <remarks></remarks>
    Public Sub setManualValue(ByVal pPropertyInfo As System.Reflection.PropertyInfo, ByVal pObject As Object, ByVal pNewValue As Double, ByVal pOvertimeMinute As Integer, Optional ByVal pManualInfo As String = "手工值")
        If mDisposed Then
            Return
        End If
        ' Dropped without an event; the final status event covers the whole change.
        Me.removeStatus(EMDataStatus.manualValue, True)
        ' Backs up the entity's current value as text. pushAndBackValueAndCheckRange below
        ' replaces this backup with mNowValue when that is non-null and differs from pNewValue.
        mBackValue = pPropertyInfo.GetValue(pObject, Nothing)
        mBackValueTime = Date.Now
        pPropertyInfo.SetValue(pObject, pNewValue, Nothing)
        mValueTime = Date.Now
        ' Converts minutes to seconds, so 10 gives 600; 0 switches the overtime check off while
        ' the manual value stands.
        mOvertimeSecond = pOvertimeMinute * 60
        pushAndBackValueAndCheckRange(pNewValue)
        ' With a DisplayName attribute, the message becomes the prefix 手工 followed by the display
        ' name, overriding pManualInfo.
        If pPropertyInfo.IsDefined(GetType(DisplayNameAttribute), True) Then
            Dim lAttr = CType(Attribute.GetCustomAttribute(pPropertyInfo, GetType(DisplayNameAttribute)), DisplayNameAttribute)
            pManualInfo = "手工" & lAttr.DisplayName
        End If
        ' Replaces every flag, including range flags from the earlier check, with manualValue
        ' alone. The following check may then add range or overtime flags beside it, since those
        ' rules do not clear manualValue.
        setStatus(EMDataStatus.manualValue, pManualInfo)
        checkRangeAndOverTime(Me, EventArgs.Empty)
        ' Value events fire here even if pushAndBackValueAndCheckRange already raised them for a
        ' changed value.
        raiseValueEvents()
        raiseEventStatusChanged()
    End Sub
    ''' <summary>
    ''' 去掉手工值，恢复最近从数据源接收到的值。
    ''' </summary>
    ''' <param name="pObject">属性所属的实体类</param>
    ''' <param name="pPropertyInfo">属性信息</param>
    ''' <remarks></remarks>
    Public Sub removeManualValue(ByVal pPropertyInfo As System.Reflection.PropertyInfo, ByVal pObject As Object)
        If mDisposed Then
            Return
        End If
        ' Without a manual value there is nothing to undo, and no event is raised.
        If notContainStatus(EMDataStatus.manualValue) Then
            Return
        End If
        Me.removeStatus(EMDataStatus.manualValue, True)
        '异常时间超过1小时，不能重置常量
        If _RangAndOverTime IsNot Nothing Then
            ' Restores the configured timeout, or 0 when the configuration has no fOverTime; with
            ' no configuration bound, the manual timeout stays.
            mOvertimeSecond = _RangAndOverTime.fOverTime.GetValueOrDefault(0)
        End If
        If mBackValueTime IsNot Nothing Then
            Dim lTotalIntervalms = DateTime.Now.Subtract(mBackValueTime).TotalMinutes
            ' Example: a backup stored 30 minutes ago is written back to the entity and mNowValue,
            ' while one stored 90 minutes ago leaves the manual value in place even though the
            ' flag is gone.
            If lTotalIntervalms < 60 AndAlso Not String.IsNullOrEmpty(mBackValue) Then
                pPropertyInfo.SetValue(pObject, Convert.ToDouble(mBackValue), Nothing)
                mNowValue = Convert.ToDouble(mBackValue)
            End If
        End If
        checkRangeAndOverTime(Me, EventArgs.Empty)
        raiseValueEvents()
        raiseEventStatusChanged()
    End Sub
    ''' <summary>
    ''' 设置手工值。设置置手工值状态。主要用于模拟服务，接收到手工置值信号进行设置。
    ''' </summary>
    ''' <param name="pOldValue">设置前的最近值</param>
    ''' <param name="pNewValue">设置的手工值</param>
    ''' <param name="pManualInfo">状态描述</param>
    ''' <remarks></remarks>
    Public Sub setManualValue(ByRef pOldValue As Nullable(Of Double), ByVal pNewValue As Double, Optional ByVal pManualInfo As String = "手工值")
        If mDisposed Then
            Return
        End If
        Me.removeStatus(EMDataStatus.manualValue, True)
        ' 0 turns the overtime check off, so the next check clears any overtime flag while the
        ' manual value stands.
        mOvertimeSecond = 0
        innerSetValue(pOldValue, pNewValue)
        ' Runs after innerSetValue, so range flags raised by its check are replaced by manualValue
        ' alone.
        setStatus(EMDataStatus.manualValue, pManualInfo)
        raiseEventStatusChanged()
    End Sub
    ''' <summary>
    ''' 值变化的发生源，是直接来自实体时，发出属性改变事件。主要服务线圈处理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub sendPropertyChanged()
        ' Only an entity bound through contextObject or bindDataFieldRangAndOvertime is notified;
        ' an unbound instance does nothing.
        If _DataObject IsNot Nothing Then
            _DataObject.autoSetChangedInEdit()
            If _ValuePropertyInfo IsNot Nothing Then
                _DataObject.sendPropertyChanged(_ValuePropertyInfo.Name)
            Else
                _DataObject.sendPropertyChanged(String.Empty)
            End If
        End If
    End Sub
    ''' <summary>
    ''' 去掉手工值，恢复最近从数据源接收到的值。不触发值变化事件
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub removeManualValue(ByRef pOldValue As Double)
        ' removeStatus raises the status event here because its second argument defaults to False.
        ' No value event follows, mNowValue keeps the manual value, and only pOldValue receives a
        ' backup younger than 60 minutes.
        removeStatus(EMDataStatus.manualValue)
        If mBackValueTime IsNot Nothing Then
            Dim lTotalIntervalms = DateTime.Now.Subtract(mBackValueTime).TotalMinutes
            If lTotalIntervalms < 60 AndAlso Not String.IsNullOrEmpty(mBackValue) Then
                pOldValue = Convert.ToDouble(mBackValue)
            End If
        End If
    End Sub
    ''' <summary>
    ''' 第二层方法：处理超时、异常状态，互斥状态的清理
    ''' </summary>
    ''' <param name="pAddSingleStatus"></param>
    ''' <param name="pStatusString"></param>
    ''' <remarks></remarks>
    Protected Sub addSingleStatusSecond(ByVal pAddSingleStatus As EMDataStatus, Optional ByVal pStatusString As String = Nothing)

        ' When the flag is already set, only a non-empty message that differs ignoring case
        ' replaces the stored one; the word, the status time and the exclusions stay untouched.
        If containStatus(pAddSingleStatus) Then
            '比较状态信息，如果一样，不变；如果不一样，替换
            If Not String.IsNullOrEmpty(pStatusString) Then
                If String.Compare(getSingleStatusString(pAddSingleStatus), pStatusString, True) <> 0 Then
                    addSingleStatusThird(pAddSingleStatus, pStatusString)
                End If
            End If
        Else
            '未包含
            SyncLock mLock
                '正在增加的，需要清除属性冲突的状态
                Select Case pAddSingleStatus
                    ' Most cases clear the flags that conflict with the new one and then add it.
                    ' noneValue, normal, disable, disConnect and manualValue instead replace the
                    ' whole word through setStatus.
                    Case EMDataStatus.noneValue
                        ' A noneValue request returns without change when a manual value is set.
                        If containStatus(EMDataStatus.manualValue) Then
                            Return
                        End If
                        setStatus(EMDataStatus.noneValue, pStatusString)
                        Return
                    Case EMDataStatus.changeOver
                        removeStatusSecond(EMDataStatus.autoOp Or EMDataStatus.handOp Or EMDataStatus.heatOp Or EMDataStatus.openOp Or EMDataStatus.closeOp)
                        addSingleStatusThird(pAddSingleStatus, pStatusString)
                        Return
                    Case EMDataStatus.exceptionValue
                        removeStatusSecond(EMDataStatus.reolution Or EMDataStatus.zero Or EMDataStatus.timeout)
                        addSingleStatusThird(pAddSingleStatus, pStatusString)
                        Return
                    ' Removing normal means isNormalStatus turns False once another flag is
                    ' present.
                    Case EMDataStatus.alarm
                        removeStatusSecond(EMDataStatus.normal)
                        addSingleStatusThird(pAddSingleStatus, pStatusString)
                        Return
                    ' Both upper flags are cleared before either is added, so this path never
                    ' leaves ha and hh set together; la and ll below do the same for the lower
                    ' side.
                    Case EMDataStatus.ha
                        removeStatusSecond(EMDataStatus.hh Or EMDataStatus.ha)
                        addSingleStatusThird(pAddSingleStatus, pStatusString)
                        Return
                    Case EMDataStatus.hh
                        removeStatusSecond(EMDataStatus.hh Or EMDataStatus.ha)
                        addSingleStatusThird(pAddSingleStatus, pStatusString)
                        Return
                    Case EMDataStatus.la
                        removeStatusSecond(EMDataStatus.la Or EMDataStatus.ll)
                        addSingleStatusThird(pAddSingleStatus, pStatusString)
                        Return
                    Case EMDataStatus.ll
                        removeStatusSecond(EMDataStatus.la Or EMDataStatus.ll)
                        addSingleStatusThird(pAddSingleStatus, pStatusString)
                        Return
                    Case EMDataStatus.overtime
                        removeStatusSecond(EMDataStatus.normal)
                        addSingleStatusThird(pAddSingleStatus, pStatusString)
                        Return
                    Case EMDataStatus.noneValue
                        setStatus(EMDataStatus.noneValue, pStatusString)
                        Return
                    ' Setting normal wipes every other flag, alarms and range flags included.
                    Case EMDataStatus.normal
                        setStatus(EMDataStatus.normal, pStatusString)
                        Return
                    Case EMDataStatus.disable
                        setStatus(EMDataStatus.disable, pStatusString)
                        Return
                    Case EMDataStatus.disConnect
                        setStatus(EMDataStatus.disConnect, pStatusString)
                        Return
                    Case EMDataStatus.manualValue
                        setStatus(EMDataStatus.manualValue, pStatusString)
                        Return
                    Case EMDataStatus.fixed
                        removeStatusSecond(EMDataStatus.autoOp Or EMDataStatus.handOp)
                        addSingleStatusThird(pAddSingleStatus, pStatusString)
                        Return
                    Case EMDataStatus.fault
                        removeStatusSecond(EMDataStatus.reolution Or EMDataStatus.zero Or EMDataStatus.timeout)
                        addSingleStatusThird(pAddSingleStatus, pStatusString)
                        Return
                    Case EMDataStatus.other
                        addSingleStatusThird(pAddSingleStatus, pStatusString)
                        Return
                    Case EMDataStatus.multiSource
                        removeStatusSecond(EMDataStatus.multiSource2 Or EMDataStatus.secondSource)
                        addSingleStatusThird(pAddSingleStatus, pStatusString)
                        Return
                    Case EMDataStatus.action
                        removeStatusSecond(EMDataStatus.autoOp Or EMDataStatus.handOp)
                        addSingleStatusThird(pAddSingleStatus, pStatusString)
                        Return
                    ' A member without a rule is simply added beside the existing flags.
                    Case Else
                        addSingleStatusThird(pAddSingleStatus, pStatusString)
                End Select
            End SyncLock
        End If

    End Sub
    ''' <summary>
    ''' 第三层方法：增加单一状态，设置状态字节
    ''' </summary>
    ''' <param name="pAddSingleStatus"></param>
    ''' <param name="pStatusString"></param>
    ''' <remarks></remarks>
    Private Sub addSingleStatusThird(ByVal pAddSingleStatus As EMDataStatus, Optional ByVal pStatusString As String = Nothing)
        If String.IsNullOrEmpty(pStatusString) Then
            pStatusString = DataStatusAssist.getSingleStatusDefaultMessage(pAddSingleStatus)
        End If
        ' The bit and the status time change only when the flag is new; the message is upserted
        ' either way, so re-adding a flag just refreshes its text.
        If ((mValueStatus) And pAddSingleStatus) = 0 Then
            mValueStatus = mValueStatus Or pAddSingleStatus
            _StatusTime = Date.Now
        End If
        If _StatusList.ContainsKey(pAddSingleStatus) Then
            _StatusList(pAddSingleStatus) = pStatusString
        Else
            _StatusList.Add(pAddSingleStatus, pStatusString)
        End If
    End Sub
    ''' <summary>
    ''' 如果单一状态已存在，仅替换状态描述。不存在，添加状态描述信息。第三层方法。不处理不同状态相互清除的情况。
    ''' </summary>
    ''' <param name="pAddStatus">状态</param>
    ''' <param name="pStatusString">状态描述</param>
    ''' <remarks></remarks>
    Private Sub addStatusThird(ByVal pAddStatus As EMDataStatus, Optional ByVal pStatusString As String = "")
        Dim lStatus As EMDataStatus
        ' Sets only messages, never bits: each member overlapping pAddStatus gets pStatusString or
        ' its default text, so a composite pStatus gets one entry per member.
        For Each lfield In GetType(EMDataStatus).GetFields()
            If lfield.FieldType Is GetType(EMDataStatus) Then
                lStatus = CType(lfield.GetValue(GetType(EMDataStatus)), EMDataStatus)
                If (lStatus And pAddStatus) > 0 Then
                    '单一枚举进行操作
                    SyncLock mLock
                        If _StatusList.ContainsKey(lStatus) Then
                            If String.IsNullOrEmpty(pStatusString) Then
                                _StatusList(lStatus) = DataStatusAssist.getSingleStatusDefaultMessage(lStatus)
                            Else
                                _StatusList(lStatus) = pStatusString
                            End If
                        Else
                            If String.IsNullOrEmpty(pStatusString) Then
                                _StatusList.Add(lStatus, DataStatusAssist.getSingleStatusDefaultMessage(lStatus))
                            Else
                                _StatusList.Add(lStatus, pStatusString)
                            End If
                        End If
                    End SyncLock
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' 复制状态字/状态描述，不复制时间
    ''' </summary>
    ''' <param name="pSourceStatus"></param>
    ''' <remarks></remarks>
    Public Sub copyStatus(ByVal pSourceStatus As DataStatusManage)
        If disposedValue Then
            Return
        End If
        If pSourceStatus Is Nothing Then
            Return
        End If
        _pOldStatus = mValueStatus
        ' Copies the word and a snapshot of the source's messages, taken through its mStatusList
        ' getter, but not times or values; the event fires only if the word changed.
        mValueStatus = pSourceStatus.mValueStatus
        SyncLock mLock
            _StatusList.Clear()
            _StatusList = New Dictionary(Of EMDataStatus, String)(pSourceStatus.mStatusList)
        End SyncLock
        raiseEventStatusChanged(True)
    End Sub
    ''' <summary>
    ''' 继承值和状态，调用格式--bValue = aValue.inherit(aValueManager)。
    ''' </summary>
    ''' <param name="pOldValue">要设的最近值。传入时，不变；传出时，等于要继承的值</param>
    ''' <param name="pStatusManager">状态继承对象</param>
    ''' <returns>True:继承后状态发生变化。False:继承后状态不变</returns>
    ''' <remarks></remarks>
    Public Function inherit(ByRef pOldValue As Nullable(Of Double), ByVal pStatusManager As DataStatusManage) As Boolean
        ' pStatusManager must not be Nothing. The value and its range check come first, and the
        ' returned flag compares against the word as it stood afterwards, because inheritStatus
        ' takes its own snapshot.
        innerSetValue(pOldValue, pStatusManager.mNowValue)
        Return inheritStatus(True, pStatusManager)
    End Function
    ''' <summary>
    ''' 继承状态
    ''' </summary>
    ''' <param name="pSourceStatusArray">状态来源数组</param>
    ''' <returns>True:继承后状态发生变化。False:继承后状态不变</returns>
    ''' <remarks></remarks>
    Public Function inheritStatus(ByVal ParamArray pSourceStatusArray() As DataStatusManage) As Boolean
        ' This overload always clears the inherited flags before copying.
        Return inheritStatus(True, pSourceStatusArray)
    End Function
    ''' <summary>
    ''' 继承状态
    ''' </summary>
    ''' <param name="pClearBefore">是否清空原有状态</param>
    ''' <param name="pSourceStatusArray">状态来源数组</param>
    ''' <returns>True:继承后状态发生变化。False:继承后状态不变</returns>
    ''' <remarks></remarks>
    Public Function inheritStatus(ByVal pClearBefore As Boolean, ByVal ParamArray pSourceStatusArray() As DataStatusManage) As Boolean
        If mDisposed Then
            Return False
        End If
        _pOldStatus = mValueStatus
        ' Clearing every beOpOrDeOp flag first makes flags the sources no longer carry disappear.
        If pClearBefore Then
            SyncLock mLock
                removeStatusSecond(EMDataStatus.beOpOrDeOp)
            End SyncLock
        End If
        ' With no sources, only the clearing takes effect, and it is reported.
        If pSourceStatusArray Is Nothing OrElse pSourceStatusArray.Length <= 0 Then
            raiseEventStatusChanged(True)
            Return _pOldStatus <> mValueStatus
        End If
        SyncLock mLock
            ' Flags are united across sources, and a flag carried by several sources keeps the
            ' message of the last one. addSingleStatusThird is used directly, so no exclusion
            ' rules run.
            For Each lSourceDSM In pSourceStatusArray
                inheritStatusSecond(lSourceDSM, EMDataStatus.beOpOrDeOp)
            Next
        End SyncLock
        raiseEventStatusChanged(True)
        Return _pOldStatus <> mValueStatus
    End Function
    ''' <summary>
    ''' 触发状态变化事件
    ''' </summary>
    ''' <param name="pCheckStatusChanged"></param>
    ''' <remarks></remarks>
    Protected Sub raiseEventStatusChanged(Optional ByVal pCheckStatusChanged As Boolean = False)
        ' eStatusChangedEvent is the delegate field VB declares for eStatusChanged and is Nothing
        ' without handlers. Nothing is raised while checkRangeAndOverTime has events disabled.
        ' With pCheckStatusChanged True, the word must differ from _pOldStatus.
        If eStatusChangedEvent IsNot Nothing AndAlso Me._disableStatusChangedEvent = False Then
            If pCheckStatusChanged Then
                If Me._pOldStatus <> Me.mValueStatus Then
                    RaiseEvent eStatusChanged(Me, System.EventArgs.Empty)
                End If
            Else
                RaiseEvent eStatusChanged(Me, System.EventArgs.Empty)
            End If
        End If
    End Sub
    ''' <summary>
    ''' 单一继承，不改变值，不改变时间
    ''' </summary>
    ''' <param name="pSourceDSM">状态来源。兼容其他服务</param>
    ''' <param name="pInheritStatus">继承的状态</param>
    ''' <remarks></remarks>
    Private Sub inheritStatusSecond(ByVal pSourceDSM As DataStatusManage, ByVal pInheritStatus As EMDataStatus)
        ' Sources carrying none of the requested flags are skipped. Otherwise, each requested
        ' member present in the source is added with the source's message, and the value is left
        ' untouched.
        If (pSourceDSM.mValueStatus And pInheritStatus) > 0 Then
            Dim lSingleStatus As EMDataStatus
            Dim lStatusString As String = Nothing
            For Each lfield In GetType(EMDataStatus).GetFields()
                If lfield.FieldType Is GetType(EMDataStatus) Then
                    lSingleStatus = CType(lfield.GetValue(GetType(EMDataStatus)), EMDataStatus)
                    If (lSingleStatus And pInheritStatus) > 0 Then
                        If pSourceDSM.containStatus(lSingleStatus) Then
                            lStatusString = pSourceDSM.getSingleStatusString(lSingleStatus)
                            addSingleStatusThird(lSingleStatus, lStatusString)
                        End If
                    End If
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' 重置指定状态的属性。
    ''' </summary>
    ''' <param name="pClearStatus">状态参数</param>
    ''' <param name="pNotRaiseEvent">是否不引发事件</param>
    ''' <remarks></remarks>
    Public Sub removeStatus(ByVal pClearStatus As EMDataStatus, Optional ByVal pNotRaiseEvent As Boolean = False)
        If mDisposed Then
            Return
        End If
        ' The snapshot makes the optional event fire only when a flag was really removed;
        ' pNotRaiseEvent True lets batch callers such as checkRangeAndOverTime report once at the
        ' end.
        _pOldStatus = mValueStatus
        SyncLock mLock
            removeStatusSecond(pClearStatus)
        End SyncLock
        If Not pNotRaiseEvent Then
            raiseEventStatusChanged(True)
        End If
    End Sub
    ''' <summary>
    ''' 移除状态，第二层
    ''' </summary>
    ''' <param name="pClearStatus"></param>
    ''' <remarks></remarks>
    Private Sub removeStatusSecond(ByVal pClearStatus As EMDataStatus)
        ' Clears the bits and drops the message of every member overlapping pClearStatus.
        mValueStatus = mValueStatus And (Not pClearStatus)
        mStatusTime = Date.Now
        If _StatusList IsNot Nothing Then
            For Each lfield In GetType(EMDataStatus).GetFields()
                If lfield.FieldType Is GetType(EMDataStatus) Then
                    Dim lStatus As EMDataStatus = CType(lfield.GetValue(GetType(EMDataStatus)), EMDataStatus)
                    If (lStatus And pClearStatus) > 0 Then
                        '单一枚举进行操作
                        If _StatusList.ContainsKey(lStatus) Then
                            _StatusList.Remove(lStatus)
                        End If
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' 移除所有状态 不更改时间
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub removeAllStatus(Optional ByVal pNotRaiseEvent As Boolean = False)
        If mDisposed Then
            Return
        End If
        _pOldStatus = mValueStatus
        ' Empties the word and the messages but keeps mStatusTime, unlike removeStatusSecond.
        mValueStatus = 0
        SyncLock mLock
            If _StatusList IsNot Nothing Then _StatusList.Clear()
        End SyncLock
        If Not pNotRaiseEvent Then
            raiseEventStatusChanged(True)
        End If
    End Sub
    ''' <summary>
    ''' 设置活动状态，主要用于通讯正常时，值更新或释放后通知设置。
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub setActiveStatus()
        If mDisposed Then
            Return
        End If
        _pOldStatus = mValueStatus
        SyncLock mLock
            ' Removes the same six flags that isActiveStatus tests, so it reports active
            ' afterwards unless a handler adds one back.
            removeStatusSecond(EMDataStatus.disable _
                         Or EMDataStatus.disConnect _
                         Or EMDataStatus.overtime _
                         Or EMDataStatus.exceptionValue _
                         Or EMDataStatus.fault _
                         Or EMDataStatus.disable _
                         Or EMDataStatus.noneValue _
           )
        End SyncLock
        raiseEventStatusChanged(True)
    End Sub
    ''' <summary>
    ''' 检查有效状态，不变化时间
    ''' </summary>
    ''' <remarks></remarks>
    Public Function isActiveStatus() As Boolean
        ' Range, alarm and manual flags do not make the value inactive; only these six do.
        If notContainStatus(EMDataStatus.overtime) _
            AndAlso notContainStatus(EMDataStatus.disable) _
            AndAlso notContainStatus(EMDataStatus.disConnect) _
            AndAlso notContainStatus(EMDataStatus.exceptionValue) _
            AndAlso notContainStatus(EMDataStatus.fault) _
            AndAlso notContainStatus(EMDataStatus.noneValue) Then

            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' 移除无效状态
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub removeInvalidStatus()
        If mDisposed Then
            Return
        End If
        _pOldStatus = mValueStatus
        SyncLock mLock
            ' Same flag set and event behaviour as setActiveStatus.
            removeStatusSecond(EMDataStatus.disable Or EMDataStatus.disConnect Or EMDataStatus.overtime Or EMDataStatus.exceptionValue Or EMDataStatus.fault Or EMDataStatus.disable Or EMDataStatus.noneValue)
        End SyncLock
        raiseEventStatusChanged(True)
    End Sub
    ''' <summary>
    ''' 是否包含单个状态
    ''' </summary>
    ''' <param name="pStatus">单个状态</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function containStatus(ByVal pStatus As EMDataStatus) As Boolean
        ' Tests for any overlap, so a composite argument gives True when at least one of its
        ' members is set.
        Return (mValueStatus And pStatus) > 0
    End Function
    ''' <summary>
    ''' 未完全包含，不管是单一还是多级状态
    ''' </summary>
    ''' <param name="pStatus"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function notContainStatus(ByVal pStatus As EMDataStatus) As Boolean
        ' Exact negation of containStatus: a composite argument gives True only when none of its
        ' members is set.
        Return (mValueStatus And pStatus) = 0
    End Function
    ''' <summary>
    ''' 判断是否正常，状态中只包含正常状态
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function isNormalStatus() As Boolean
        ' True whenever normal is set, whatever other flags accompany it, and also for an empty
        ' word.
        If containStatus(EMDataStatus.normal) OrElse mValueStatus = 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' 获取“状态描述”
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        ' Returns the JSON of the serialized members, not just the messages.
        Return serialize()
    End Function
    ''' <summary>
    ''' 获取复合状态描述
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getStatusString() As String
        If disposedValue Then
            Return String.Empty
        End If
        SyncLock mLock
            ' Messages of the stored flags joined by commas; an empty dictionary gives an empty
            ' string.
            Return String.Join(",", _StatusList.Values.ToArray)
        End SyncLock
    End Function
    ''' <summary>
    ''' 获取单一状态描述
    ''' </summary>
    ''' <param name="pSingleStatus"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getSingleStatusString(ByVal pSingleStatus As EMDataStatus) As String
        If disposedValue Then
            Return String.Empty
        End If
        SyncLock mLock
            ' A flag with no stored message yields its default text, whether or not the flag is
            ' currently set.
            If _StatusList.ContainsKey(pSingleStatus) Then
                Return _StatusList(pSingleStatus)
            Else
                Return DataStatusAssist.getSingleStatusDefaultMessage(pSingleStatus)
            End If
        End SyncLock
    End Function
    ''' <summary>
    ''' 比较两个对象是否相等
    ''' </summary>
    ''' <param name="x"></param>
    ''' <param name="y"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function Equals(ByVal x As DataStatusManage, ByVal y As DataStatusManage) As Boolean Implements IEqualityComparer(Of DataStatusManage).Equals
        ' Compares only the status words, ignoring values, messages and times; neither argument
        ' may be Nothing.
        If x.mValueStatus.Equals(y.mValueStatus) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' 获取对象的哈希值
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function GetHashCode(ByVal obj As DataStatusManage) As Integer Implements IEqualityComparer(Of DataStatusManage).GetHashCode
        ' Hashes only the status word, matching Equals.
        Return obj.mValueStatus.GetHashCode
    End Function
    ''' <summary>
    ''' 序列化
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Function serialize() As String
        SyncLock mLock
            ' With MemberSerialization.OptIn, only the eight JsonProperty members are written, not
            ' the bindings, events or disposal state. Reading mStatusList re-enters mLock, which
            ' Monitor allows.
            Return JsonConvert.SerializeObject(Me)
        End SyncLock
    End Function
    ''' <summary>
    ''' 反序列化
    ''' </summary>
    ''' <param name="pContent">序列化字符串</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function deserialize(ByVal pContent As String) As DataStatusManage
        ' Empty input gives a fresh instance. Malformed text (InvalidOperationException or a
        ' JsonException) gives a fresh instance too, and any other exception reaches the caller.
        ' The result is bound to no entity, range configuration or timer.
        If String.IsNullOrEmpty(pContent) Then
            Return New DataStatusManage
        End If
        Try
            Return JsonConvert.DeserializeObject(Of DataStatusManage)(pContent)
        Catch ex As InvalidOperationException
            Return New DataStatusManage
        Catch ex As JsonException
            Return New DataStatusManage
        End Try
    End Function
    Public Function init() As Boolean Implements IArm.init
        Return Nothing
    End Function
    ''' <summary>
    ''' 是否已释放标识
    ''' </summary>
    ''' <remarks></remarks>
    Private disposedValue As Boolean
    ''' <summary>
    ''' Many methods return early once this is True.
    ''' </summary>
    Public ReadOnly Property mDisposed As Boolean
        Get
            Return disposedValue
        End Get
    End Property
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            ' Set first, so a repeated Dispose does nothing and checkRangeAndOverTime returns
            ' early even before its handler is detached.
            disposedValue = True
            If disposing Then
                SyncLock mLock
                    If _StatusList IsNot Nothing Then
                        _StatusList.Clear()
                    End If
                End SyncLock
                ' Detaches the handler added by bindDataFieldRangAndOvertime; removing a handler
                ' that was never added has no effect.
                If MyHub.mBase.mSystemTimer IsNot Nothing Then
                    RemoveHandler MyHub.mBase.mSystemTimer.eOverMinute, AddressOf Me.checkRangeAndOverTime
                End If
            End If
            ' getStatusString and getSingleStatusString check disposedValue and return an empty
            ' string before touching the released dictionary.
            _StatusList = Nothing
        End If
    End Sub
    ''' <summary>
    ''' 对象释放
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' 拷贝自己
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Clone() As Object Implements ICloneable.Clone
        ' Copies the data members into a fresh instance with its own message dictionary. The
        ' entity binding, range configuration, timer handler and event subscribers stay with the
        ' original.
        Dim lNew As New DataStatusManage
        lNew.mValueStatus = mValueStatus
        lNew.mStatusList = mStatusList.ToDictionary(Function(p) p.Key, Function(p) p.Value)
        lNew.mValueTime = mValueTime
        lNew.mBackValue = mBackValue
        lNew.mBackValueTime = mBackValueTime
        lNew.mOvertimeSecond = mOvertimeSecond
        lNew.mStatusTime = mStatusTime
        lNew.mNowValue = mNowValue
        Return lNew
    End Function
    ''' <summary>
    ''' 只拷贝基本属性，不拷贝内部引用
    ''' </summary>
    ''' <param name="pNew"></param>
    ''' <remarks></remarks>
    Public Sub copyTo(ByVal pNew As DataStatusManage)
        ' A Nothing target is ignored.
        If pNew Is Nothing Then Return
        With pNew
            .mValueStatus = mValueStatus
            .mStatusList = mStatusList.ToDictionary(Function(p) p.Key, Function(p) p.Value)
            .mValueTime = mValueTime
            .mBackValue = mBackValue
            .mBackValueTime = mBackValueTime
            .mOvertimeSecond = mOvertimeSecond
            .mStatusTime = mStatusTime
            .mNowValue = mNowValue
            ' Unlike Clone, the target announces the copied data: its value events go to its own
            ' bound entity, and its status event fires without comparison.
            .raiseValueEvents()
            .raiseEventStatusChanged()
        End With
    End Sub
    ''' <summary>
    ''' Set by bindDataFieldRangAndOvertime. Nothing switches range checking off and leaves the
    ''' timeout as set elsewhere.
    ''' </summary>
    Private _RangAndOverTime As ETRangConfig
    ''' <summary>
    ''' Entity notified by sendPropertyChanged and read by checkRangeAndOverTime through
    ''' _ValuePropertyInfo.
    ''' </summary>
    Protected _DataObject As EntityNotifyableBase
    ''' <summary>
    ''' 禁用状态事件，用于内部批量数据状态处理。
    ''' </summary>
    ''' <remarks></remarks>
    Private _disableStatusChangedEvent As Boolean
    ''' <summary>
    ''' 避免string的原因。不能减少add方法公共部分代码。
    ''' </summary>
    ''' <remarks></remarks>
    Private _pOldStatus As EMDataStatus
End Class

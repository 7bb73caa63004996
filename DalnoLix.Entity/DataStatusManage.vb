' Binds a nullable value, stored as an object, to a set of bit-flag statuses that each carry a
' descriptive text, and keeps them consistent as values are pushed, manual values are opened and
' closed, and statuses are added, removed, inherited or copied from other instances. Value writes
' funnel through pushInnerValueAndBackValueAndCheckRange, which keeps the previous value and its
' time as a backup and then calls checkRangeAndOverTime. That check also runs on each over-minute
' tick of a bound ISystemTimer and sets or clears the overtime and range-alarm flags from an
' ETRangConfig and a bound entity property. Status edits go through addSingleStatusSecond, whose
' per-status rules remove conflicting flags, and addSingleStatusThird, which records the flag and
' its text under mLock. Many mutators snapshot _OldStatus first so that the status-changed event
' can fire only on a real change, and bindGlobal must run before range checks do anything because
' it supplies the configuration flag they test.
Imports System.ComponentModel
Imports System.Reflection
Imports System.Threading
Imports DalnoLix.ShareModule
Imports Lorvinix.ShareModule
Imports Lorvinix.Helper.VB
Imports DalnoLix.Contracts.Base
Imports Lorvinix.Contracts.Share
Imports Newtonsoft.Json
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' 将指定的值 <see cref="mValue"/>, 与指定的状态 <see cref="mValueStatus"/> 绑定在一起, 
''' 指定的值改变时，状态自动改为 <see cref="EMDataStatus.Normal"/>，<see cref="mValue"/> 中如填写合法的数值代表有效值，不能转换为有效数值的值比如 <see cref="String.Empty"/> 代表非有效值.
''' </summary>
''' <remarks>指定值 <see cref="mValue"/> 的类型为 string, 允许为 <see cref="String.Empty"/> 空字符串，在不同的业务中，将不同的状态解读为不同的值，参考枚举 <see cref="EMDataStatus"/>. </remarks>
<Serializable()> <JsonObjectAttribute(MemberSerialization.OptIn)>
Public Class DataStatusManage
    Implements IEqualityComparer(Of DataStatusManage), ICloneable, IDisposable

    ''' <summary>
    ''' Guards the status text dictionary. SyncLock blocks on it without limit, while the
    ''' Monitor.TryEnter calls wait at most 3000 ms and then return a do-nothing result. Monitor is
    ''' reentrant, so nested acquisitions by the owning thread succeed. Dispose sets it to Nothing
    ''' as its last step.
    ''' </summary>
    Protected mLock As New Object

    ''' <summary>
    ''' Base constructor that every other constructor chains to. It creates an empty status text
    ''' dictionary so later lookups need no null check; the status flags start at the enum's default
    ''' value.
    ''' </summary>
    Public Sub New(ByVal pCaption As String)
        mCaption = pCaption

        _StatusInfoList = New Dictionary(Of EMDataStatus, String)

    End Sub

    ''' <summary>
    ''' Parameterless constructor. Json.NET creates instances through it when deserializing, and
    ''' deserialize also uses it for its fallback results.
    ''' </summary>
    Public Sub New()
        Call Me.New(String.Empty)
    End Sub

    Public Sub New(ByVal pStatus As EMDataStatus,
                   ByVal pMessage As String,
                   ByVal pCaption As String)

        Call Me.New(pCaption)

        ' setStatus replaces all flags with pStatus and stores pMessage for each member of
        ' pStatus. No handler can be attached yet, so the status event it raises reaches nobody.
        setStatus(pStatus, pMessage)

    End Sub

    Public Sub New(ByVal pStatus As EMDataStatus,
                   ByVal pMessage As String,
                   ByVal pOvertimeMinute As Integer,
                   ByVal pCaption As String)
        Call Me.new(pStatus, pMessage, pCaption)

        ' Minutes are stored as seconds because checkRangeAndOverTime compares against
        ' TimeSpan.TotalSeconds; for example 5 minutes becomes 300.
        mOvertimeSecond = pOvertimeMinute * 60

    End Sub

    ''' <summary>
    ''' 一般用于打开手工值
    ''' </summary>
    ''' <param name="pEntity"></param>
    ''' <param name="pStatus"></param>
    ''' <param name="pMessage"></param>
    ''' <param name="pOvertimeMinute"></param>
    ''' <param name="pCaption"></param>
    Public Sub New(ByVal pEntity As EntityNotifyableBase,
                   ByVal pStatus As EMDataStatus,
                   ByVal pMessage As String,
                   ByVal pOvertimeMinute As Integer,
                   ByVal pCaption As String)

        Me.new(pStatus,
               pMessage,
               pCaption)

        ' Binding the entity makes raiseObjectValueEvents notify it on value changes. With no
        ' PropertyInfo bound, those notifications carry an empty property name and range checks
        ' stay off.
        _DataObject = pEntity
        mOvertimeSecond = pOvertimeMinute * 60

    End Sub

    Public Sub New(ByVal pStatus As EMDataStatus,
                   ByVal pMessage As String,
                   ByVal pValue As System.Nullable(Of Decimal),
                   ByVal pOvertimeMinute As Integer,
                   ByVal pCaption As String)

        Me.new(pStatus,
               pMessage,
               pOvertimeMinute,
               pCaption)

        ' pushValue stores the value and stamps mValueTime, but it takes no backup and runs no
        ' range check.
        Call pushValue(pValue)

    End Sub
    ''' <summary>
    ''' Returns the shared OK result; no state is prepared here.
    ''' </summary>
    Public Function init() As Lorvinix.ShareModule.HandleResult

        Return Lorvinix.ShareModule.HandleResult.mOKResult

    End Function

    ''' <summary>
    ''' Unless pNotChecked is True, the value must pass checkBeforeReceive (neither Fixed nor Manual
    ''' set, and numeric). A rejected value yields the do-nothing result and leaves value and flags
    ''' untouched. An accepted one goes to setActiveAndValue, which clears the noneffective flags
    ''' without events before storing the value and writing it back through pOldValue.
    ''' </summary>
    Public Function receiveData(ByRef pOldValue As System.Nullable(Of Double),
                                pNewValue As System.Nullable(Of Double),
                                Optional pNotChecked As Boolean = False) As Lorvinix.ShareModule.SuccessFailResult

        If pNotChecked = True OrElse
            checkBeforeReceive(pNewValue).mResult = EMSuccessFail.Success Then

            Return setActiveAndValue(pOldValue, pNewValue)
        Else

            Return SuccessFailResult.mDoNothingResult

        End If


    End Function

    ''' <summary>
    ''' Decimal twin of the overload above. It goes through activeAndSetValue, which removes the
    ''' noneffective flags with events enabled.
    ''' </summary>
    Public Function receiveData(ByRef pOldValue As System.Nullable(Of Decimal),
                                pNewValue As System.Nullable(Of Decimal),
                                Optional pNotChecked As Boolean = False) As Lorvinix.ShareModule.SuccessFailResult

        If pNotChecked = True OrElse
            checkBeforeReceive(pNewValue).mResult = EMSuccessFail.Success Then

            Return activeAndSetValue(pOldValue, pNewValue)
        Else

            Return SuccessFailResult.mDoNothingResult

        End If

    End Function

    ''' <summary>
    ''' 数值是否有值，null值
    ''' </summary>
    ''' <returns></returns>
    Public Function isNullValue() As Boolean

        ' A stored number still counts as null while the NullValue flag is set, so both the value
        ' and the flag decide.
        If mValue Is Nothing OrElse
                containStatus(EMDataStatus.NullValue) Then

            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' 数值是否锁定, 固定禁用或手工值
    ''' </summary>
    ''' <returns></returns>
    Public Function valueLocked() As Boolean

        ' These are the same two flags that make checkBeforeReceive and checkBeforeReceiveStatus
        ' refuse input.
        If _
            containStatus(EMDataStatus.Fixed) OrElse
            containStatus(EMDataStatus.Manual) Then

            Return True
        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' 根据当前设备的状态及指定的新值，判断是否能设置值，
    ''' 用于 <see cref="GaugeDataStatus"/>, <see cref="TankMonitor"/>, 
    ''' 如果指定的 <paramref name="pValueObject"/> 能转换为有效数值，则可以设置
    ''' </summary>
    ''' <param name="pValueObject"></param>
    ''' <returns></returns>
    Public Overridable Function checkBeforeReceive(ByVal pValueObject As Object) As SuccessFailResult

        ' Fixed is tested before Manual, so when both flags are set the failure carries the locked
        ' text.
        If containStatus(EMDataStatus.Fixed) Then

            Return SuccessFailResult.createFailResult("被锁定")

        ElseIf containStatus(EMDataStatus.Manual) Then

            Return SuccessFailResult.createFailResult("为手工值")

        Else
            Return checkValue(pValueObject)

        End If

    End Function

    ''' <summary>
    ''' 根据当前设备的状态，判断能否使用另一个 <see cref="DataStatusManage"/> 的状态来进行绑定
    ''' </summary>
    ''' <param name="pStatusObject"></param>
    ''' <returns></returns>
    Public Overridable Function checkBeforeReceiveStatus(ByVal pStatusObject As DataStatusManage) As SuccessFailResult

        ' Applies the same lock checks as checkBeforeReceive and then only requires a non-null
        ' source. The source's own flags are not inspected.
        If containStatus(EMDataStatus.Fixed) Then

            Return SuccessFailResult.createFailResult("被锁定")

        ElseIf containStatus(EMDataStatus.Manual) Then

            Return SuccessFailResult.createFailResult("为手工值")

        ElseIf pStatusObject Is Nothing Then
            Return SuccessFailResult.createFail("状态对像不能空")

        Else
            Return SuccessFailResult.mSuccess

        End If

    End Function

    ''' <summary>
    ''' 校验值
    ''' 1.是否为 null
    ''' 2.是否为 Nothing
    ''' 3.是否为数字，判断是否为有效值
    ''' </summary>
    ''' <param name="pValueObject"></param>
    ''' <returns></returns>
    Protected Function checkValue(ByVal pValueObject As Object) As SuccessFailResult

        ' Nothing is rejected before any numeric test, so a missing value never reaches
        ' NumericHelper.
        If pValueObject Is Nothing Then

            Return SuccessFailResult.createFailResult("为NULL值")

        Else

            Try
                ' The numeric test is delegated to NumericHelper.isNumeric. An exception thrown
                ' from it is treated as an invalid number.
                If NumericHelper.isNumeric(pValueObject, True) Then

                    Return SuccessFailResult.mSuccessResult

                Else

                    Return (SuccessFailResult.createFailResult("无效的数值"))

                End If

            Catch ex As Exception
                ' Through addSingleStatus, ErrorSetting removes the noneffective flags, Normal and
                ' Manual before it is added, so a throwing check also ends manual mode.
                addSingleStatus(EMDataStatus.ErrorSetting, "无效的数值")
                Return (SuccessFailResult.createFailResult("无效的数值"))

            End Try

        End If

    End Function

    ''' <summary>
    ''' Stores the shared services. The unit manager and global property are later used by
    ''' getValueText, and the timer drives periodic range and overtime checks.
    ''' </summary>
    Public Function bindGlobal(ByVal pGlobalProperty As IGlobalProperty,
                               ByVal pSystemTimer As ISystemTimer,
                               ByVal pUnitManager As IUnitManager) As SuccessFailResult

        _GlobalProperty = pGlobalProperty
        If _GlobalProperty IsNot Nothing Then

            ' checkRangeAndOverTime does nothing unless this flag was true at bind time. With no
            ' global property bound, the flag keeps its default False.
            _SystemConfigOK = _GlobalProperty.getBooleanPropertyByName("mSystemConfigOK", False)

        End If

        _UnitManager = pUnitManager

        _SystemTimer = pSystemTimer
        If _SystemTimer IsNot Nothing Then
            ' Subscribes checkRangeAndOverTime to the timer's over-minute events so flags refresh
            ' even without a new value. Dispose unbinds the same handler.
            Call _SystemTimer.bindOverMinuteEvents(AddressOf Me.checkRangeAndOverTime)
        End If

        Return SuccessFailResult.mSuccessResult

    End Function

    ''' <summary>
    ''' Checks both arguments and stores them. checkRangeAndOverTime reads the range value from this
    ''' property of this object, and raiseObjectValueEvents uses the property's name in
    ''' notifications. On a failed check the earlier binding is kept.
    ''' </summary>
    Public Function bindObjectAndField(ByVal pDataObject As EntityNotifyableBase,
                                       ByVal pPropertyInfo As PropertyInfo) As SuccessFailResult

        If pDataObject Is Nothing Then

            Return SuccessFailResult.createFailResult("Data object is null")

        ElseIf pPropertyInfo Is Nothing Then

            Return SuccessFailResult.createFailResult("Property field is null")

        Else
            _DataObject = pDataObject
            _ValuePropertyInfo = pPropertyInfo

            Return SuccessFailResult.mSuccessResult

        End If

    End Function

    ''' <summary>
    ''' 将对像改为指定的对像
    ''' </summary>
    ''' <param name="pDataObject"></param>
    ''' <remarks>用于将之前 <see cref="GaugeDataStatus"/> 中比如 <see cref="gauge.mValueTime"/> 改变自己所在对像 <see cref="gauge"/>保存时改变的状态，
    ''' 改为之前 <see cref="GaugeBatch"/> 生成或复制新 <see cref="gauge"/> 的值</remarks>
    Public Sub contextObject(pDataObject As EntityNotifyableBase)

        ' Only the entity changes. The bound PropertyInfo is kept and will now be read from the
        ' new object during range checks.
        _DataObject = pDataObject

    End Sub

    ''' <summary>
    ''' 根据 <see cref="mValueStatus"/> 状态, 返回已格式化单位的 <see cref="String"/> 类型有效值
    ''' </summary>
    ''' <returns></returns>
    Public Function getValueText(ByVal pUnitClass As EMUnitClass) As String

        ' With no value or the NullValue flag set, the text comes from the global property
        ' "mNullValueInfo". It is empty when no global property is bound.
        If mValue Is Nothing OrElse
            containStatus(EMDataStatus.NullValue) Then

            If _GlobalProperty IsNot Nothing Then

                Return _GlobalProperty.getStringPropertyByName("mNullValueInfo", "")

            Else
                Return ""

            End If

        Else
            ' CDec converts the stored object. Formatting then goes through the four-argument
            ' overload with the bound unit manager and global property.
            Return getValueText(pUnitClass, CDec(mValue), _UnitManager, _GlobalProperty)

        End If

    End Function


    Public Function getValueText(ByVal pUnitClass As EMUnitClass,
                                 ByVal mValue As System.Nullable(Of Decimal),
                                 ByVal pUnitManager As IUnitManager) As String

        ' In this overload and the next, the parameter named mValue hides the instance property of
        ' the same name. The text is built from the argument, and only the NullValue flag comes
        ' from this instance.
        Return getValueText(pUnitClass, mValue, pUnitManager, _GlobalProperty)

    End Function


    Public Function getValueText(ByVal pUnitClass As EMUnitClass,
                                 ByVal mValue As System.Nullable(Of Decimal),
                                 ByVal pUnitManager As IUnitManager,
                                 ByVal pGlobalProperty As IGlobalProperty) As String

        ' pGlobalProperty must be non-null when the value is missing or NullValue is set, and
        ' pUnitManager must be non-null otherwise, because each is called without a check.
        If Not mValue.HasValue OrElse
            containStatus(EMDataStatus.NullValue) Then

            Return pGlobalProperty.getStringPropertyByName("mNullValueInfo", "")

        Else
            Return pUnitManager.formatByUnitClass(pUnitClass, mValue, False, -1)

        End If


    End Function

    ''' <summary>
    ''' 获取当前对像序列化后的文字
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function ToString() As String

        ' ToString returns the JSON text, so string concatenation and debugger views show the
        ' serialized state.
        Return serialize()

    End Function

    Public Function getValueString() As String

        ' Nothing maps to an empty string. Any other stored object is converted to String
        ' implicitly on return.
        If mValue Is Nothing Then

            Return String.Empty

        Else

            Return mValue

        End If

    End Function

    Public Function getBackValue() As String

        ' Same conversion for the backup value kept by pushInnerValueAndBackValueAndCheckRange.
        If mBackValue Is Nothing Then

            Return String.Empty

        Else

            Return mBackValue

        End If

    End Function

    Public Function getStatusString() As String

        ' After disposal the dictionary may be Nothing, so an empty string is returned instead of
        ' reading it.
        If disposedValue Then

            Return String.Empty
        Else

            SyncLock mLock

                ' Texts are joined in dictionary enumeration order; two entries "a" and "b" give
                ' "a,b".
                Return String.Join(",", _StatusInfoList.Values.ToArray)

            End SyncLock

        End If


    End Function

    ''' <summary>
    ''' Unlike the overload above, this one filters by pStatus and orders the texts by enum
    ''' declaration order.
    ''' </summary>
    Public Function getStatusString(ByVal pStatus As EMDataStatus) As String

        If disposedValue Then

            Return String.Empty
        Else

            Dim wFields As FieldInfo()
            Dim wFundamental As EMDataStatus

            Dim sb As New Text.StringBuilder
            SyncLock mLock

                If _StatusInfoList IsNot Nothing Then

                    ' GetFields also returns the enum's instance field that holds the underlying
                    ' integer. The FieldType test below skips it, so only named members are
                    ' visited; the same pattern recurs in every reflection loop in this class.
                    wFields = GetType(EMDataStatus).GetFields

                    For Each wField In wFields

                        If wField.FieldType Is GetType(EMDataStatus) Then

                            ' The field is static, so the argument passed to GetValue is ignored.
                            wFundamental = wField.GetValue(GetType(EMDataStatus))

                            '非同一个状态
                            If (wFundamental And pStatus) > 0 Then

                                If _StatusInfoList.ContainsKey(wFundamental) Then

                                    If sb.Length > 0 Then
                                        sb.Append(",")
                                    End If


                                    sb.Append(_StatusInfoList.Item(wFundamental))

                                End If

                            End If


                        End If
                    Next


                End If

            End SyncLock

            Return sb.ToString


        End If

    End Function

    ''' <summary>
    ''' 获取单一状态描述文字，如已定义直接返回，如未定义则数据库可能未录入，暂时返回枚举的迅速说明
    ''' </summary>
    ''' <param name="pSingleStatus"></param>
    ''' <returns></returns>
    Public Function getSingleStatusString(ByVal pSingleStatus As EMDataStatus, Optional pDefault As String = "") As String

        If disposedValue Then

            Return String.Empty
        Else

            SyncLock mLock

                ' A stored text takes priority. Otherwise pDefault is used when given, and as a
                ' last resort the enum's default message from DataStatusAssist.
                If _StatusInfoList.ContainsKey(pSingleStatus) Then

                    Return _StatusInfoList.Item(pSingleStatus)

                ElseIf String.IsNullOrEmpty(pDefault) Then

                    Return DataStatusAssist.getSingleStatusDefaultMessage(pSingleStatus)

                Else
                    Return pDefault

                End If

            End SyncLock

        End If

    End Function

    ''' <summary>
    ''' 获取单一状态描述文字时═增加前缀别名，如已定义直接返回，如未定义则数据库可能未录入，暂时返回枚举的迅速说明
    ''' </summary>
    ''' <param name="pSingleStatus"></param>
    ''' <returns></returns>
    Protected Function getSingleStatusStringWithCaption(ByVal pSingleStatus As EMDataStatus, Optional pDefault As String = "") As String

        ' Builds the text that inheritStatusSecond and impactStatusSecond copy into other
        ' managers, so a copied text names this manager rather than its earlier source.
        Dim wStatusInfo = getSingleStatusString(pSingleStatus, pDefault)
        ' IndexOf finds the first colon, so for "A:B:C" only "A:" is removed, leaving "B:C".
        Dim wLastColumnIndex As Integer = wStatusInfo.IndexOf(":"c)

        If wLastColumnIndex >= 0 Then
            wStatusInfo = wStatusInfo.Remove(0,
                                                wLastColumnIndex + 1)
        End If

        ' For example, caption "Pump" and stored text "Tank:Low" give "Pump:Low". With a blank
        ' caption the result is just "Low".
        If Not String.IsNullOrWhiteSpace(mCaption) Then

            wStatusInfo = mCaption & ":" & wStatusInfo

        End If

        Return wStatusInfo

    End Function

    Public Function GetHashCode(obj As DataStatusManage) As Integer Implements IEqualityComparer(Of DataStatusManage).GetHashCode

        ' Hashing and Equals below use only mValueStatus, so instances with equal flags count as
        ' equal whatever their value, texts or caption. The arguments must not be Nothing.
        Return obj.mValueStatus.GetHashCode

    End Function

    Public Overridable Function serialize() As String

        ' Serializes under mLock so that writers which lock before changing the dictionary cannot
        ' change it mid-write. With MemberSerialization.OptIn only the JsonProperty single-letter
        ' properties are written, so the wrapper properties such as mCaption do not appear twice.
        SyncLock mLock

            Return JsonConvert.SerializeObject(Me)

        End SyncLock

    End Function

    Public Shared Function deserialize(ByVal pContent As String) As DataStatusManage

        ' Empty input gives a fresh instance with an empty caption. Malformed JSON or an
        ' InvalidOperationException gives a default instance, and other exceptions propagate. A
        ' deserialized object has no entity, timer, range config or global property bound.
        If String.IsNullOrEmpty(pContent) Then

            Return New DataStatusManage(String.Empty)

        Else

            Try
                ' Json.NET fills the single-letter properties, and C's setter replaces the
                ' dictionary that the constructor created.
                Return JsonConvert.DeserializeObject(Of DataStatusManage)(pContent)
            Catch ex As JsonException

                Return New DataStatusManage

            Catch ex As InvalidOperationException

                Return New DataStatusManage

            End Try

        End If

    End Function

    Public Function Equals(x As DataStatusManage, y As DataStatusManage) As Boolean Implements IEqualityComparer(Of DataStatusManage).Equals

        ' Compares only the flag values; texts, values and times are ignored.
        If x.mValueStatus.Equals(y.mValueStatus) Then

            Return True
        Else

            Return False

        End If

    End Function


#Region "Dispose"

    ' 偵測多餘的呼叫
    Private disposedValue As Boolean

    ''' <summary>
    ''' Read-only view of the disposed flag. Many entry points test it and return a do-nothing
    ''' result once it is set.
    ''' </summary>
    ReadOnly Property mDisposed As Boolean
        Get

            Return disposedValue

        End Get
    End Property

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue Then
            Try
                ' The flag is set first, so calls arriving during or after disposal, including a
                ' nested Dispose, take their early-exit paths.
                disposedValue = True

                If disposing Then

                    ' Waits at most 3 s for the lock. If the lock is not obtained the dictionary
                    ' is not cleared, though its reference is still dropped below.
                    If mLock IsNot Nothing AndAlso
                        Monitor.TryEnter(mLock, 3000) Then

                        Try

                            If _StatusInfoList IsNot Nothing Then

                                _StatusInfoList.Clear()

                            End If
                        Finally
                            Monitor.Exit(mLock)

                        End Try

                    End If

                    If _SystemTimer IsNot Nothing Then
                        ' Unbinds the same delegate that bindGlobal registered, so the timer stops
                        ' calling into a disposed object.
                        Call _SystemTimer.unbindOverMinuteEvents(AddressOf Me.checkRangeAndOverTime)
                    End If

                End If

                ' References are released even when disposing is False; the eValueChanged handler
                ' list is dropped along with the bindings.
                _DataObject = Nothing
                _ValuePropertyInfo = Nothing
                _RangAndOverTime = Nothing
                eValueChangedEvent = Nothing
                _UnitManager = Nothing
                _SystemTimer = Nothing
                _StatusInfoList = Nothing
                _GlobalProperty = Nothing

                ' The lock object is released last, after every use of it above.
                mLock = Nothing

            Catch ex As Exception
                ' Any exception during cleanup is shown in a message box rather than thrown to the
                ' caller.
                MsgBox("清理DataStatus对像出错" & ex.Message)
            End Try
        End If
    End Sub

    ' 加入這個程式碼的目的在正確實作可處置的模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 請不要變更這個程式碼。在以上的 Dispose(disposing As Boolean) 中放入清除程式碼。
        Dispose(True)
        GC.SuppressFinalize(Me)

    End Sub

#End Region


    ''' <summary>
    ''' 设置当前数据为 null值数据, 用于 <see cref="GaugeDataStatus"/>, <see cref="TankMonitor"/> 无 <see cref="GaugeDataStatus"/> 类型中, 
    ''' 界面中将进行数值与空值的切换
    ''' </summary>
    ''' <param name="pNullMessage"></param>
    Public Function setNullValueWithAlone(Optional ByVal pNullMessage As String = "") As SuccessFailResult

        ' Used when no caller field needs updating. It replaces all flags with NullValue and then
        ' pushes Nothing, which backs up the current value.
        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult
        End If

        setStatus(EMDataStatus.NullValue, pNullMessage)

        ' For example, with mValue 8 this leaves mBackValue 8, mBackValueTime now and mValue
        ' Nothing, then runs the range check. The push always returns the success result, so the
        ' value event below fires.
        Dim wResult = pushInnerValueAndBackValueAndCheckRange(Nothing)

        If wResult.mResult = EMSuccessFail.Success Then
            Call raiseEventsValueChanged()
        End If

        Return wResult

    End Function

    ''' <summary>
    ''' 将状态设置为正常状态后设置已验证的新值，用于各类状态已不再是无值的设置新值, 用于 <see cref="GaugeDataStatus"/>, <see cref="TankMonitor"/>
    ''' </summary>
    ''' <param name="pNewValue"></param>
    Public Function setNormalValueWithAlone(ByVal pNewValue As Decimal) As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult
        End If

        ' setStatus already raises an unchecked status event. onStatusChanged(True) then fires
        ' again only if the _OldStatus captured by setStatus differs from the new flags.
        Dim wReulst = setStatus(EMDataStatus.Normal, String.Empty)

        If wReulst.mResult = EMSuccessFail.Success Then
            onStatusChanged(True)
        End If

        ' The value goes through innerSetValueWithAlone, which parses and pushes it; no caller
        ' field is written.
        Dim wResult As SuccessFailResult = innerSetValueWithAlone(pNewValue)

        If wResult.mResult = EMSuccessFail.Success Then
            Call raiseEventsValueChanged()
        End If

        Return wResult.getSelf

    End Function

    ''' <summary>
    ''' 将指定的新值 <paramref name="pNewValue"/> 设置为当前的数值，并进行检验，用于 <see cref="GaugeDataStatus"/>, <see cref="TankMonitor"/>
    ''' </summary>
    ''' <param name="pNewValue"></param>
    ''' <remarks></remarks>
    Protected Function innerSetValueWithAlone(ByVal pNewValue As Object) As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult

        Else

            ' Parsing goes through NumericHelper.getDecimalNumericWR. A failed parse returns its
            ' converted failure result and leaves the value untouched.
            With NumericHelper.getDecimalNumericWR(pNewValue,
                                               False)
                If .mResult <> EMSuccessFail.Success Then

                    Return .toSuccessFailResult()

                Else

                    Dim wValue = .mValue

                    Return pushInnerValueAndBackValueAndCheckRange(wValue)

                End If

            End With

        End If

    End Function

#Region "事件"

    ''' <summary>
    ''' 状态改变事件, 用于 <see cref="GaugeDataStatus"/>, <see cref="TankMonitor"/>, 用AddHandle
    ''' </summary>
    Public Event eStatusChanged As EventHandler


    ''' <summary>
    ''' 值改变事件, 用于 <see cref="GaugeDataStatus"/>, <see cref="TankMonitor"/>, 用AddHandle
    ''' </summary>
    Public Event eValueChanged As EventHandler(Of ValueEventArgs(Of System.Nullable(Of Decimal)))


    ''' <summary>
    ''' 用于Gauge
    ''' </summary>
    Public Event eValueTimeChanged As EventHandler

    ''' <summary>
    ''' Raised by the mStatusTime setter. The direct writes to H in addSingleStatusThird,
    ''' removeStatusSecond and initStatus bypass it.
    ''' </summary>
    Public Event eStatusTimeChanged As EventHandler

    ''' <summary>
    ''' 用于Gauge
    ''' </summary>
    Public Event eManualValueOpened As EventHandler(Of ValueEventArgs(Of Decimal))

    ''' <summary>
    ''' 用于Gauge
    ''' </summary>
    Public Event eManualValueClosed As EventHandler

#End Region


#Region "RaiseEvents"

    Protected Sub onStatusChanged(ByVal pCheckStatusChanged As Boolean)

        ' Suppressed while checkRangeAndOverTime has _disableStatusChangedEvent set, so the many
        ' flag edits made there produce at most one event at the end.
        If eStatusChangedEvent IsNot Nothing AndAlso
            Not _disableStatusChangedEvent Then

            If pCheckStatusChanged Then

                ' _OldStatus is shared state written by whichever mutator ran last, so this
                ' checked form is only meaningful directly after a method that snapshotted it.
                If _OldStatus <> mValueStatus Then
                    RaiseEvent eStatusChanged(Me, EventArgs.Empty)
                End If

            Else

                RaiseEvent eStatusChanged(Me, EventArgs.Empty)

            End If


        End If

    End Sub

    Public Sub raiseEventStatusChanged()

        ' Unchecked form: raises the event whenever handlers exist and events are not suppressed.
        onStatusChanged(False)

    End Sub

    ''' <summary>
    ''' 触发事件 <see cref="eValueChanged"/> 用于 <see cref="GaugeDataStatus"/>, <see cref="TankMonitor"/>
    ''' </summary>
    Public Sub raiseEventsValueChanged()

        If Not mDisposed Then

            If eValueChangedEvent IsNot Nothing Then

                ' The event carries mDecValue. When mValueTime is empty, the current time is used
                ' instead.
                RaiseEvent eValueChanged(Me, New ValueEventArgs(Of System.Nullable(Of Decimal))(mDecValue, mValueTime.GetValueOrDefault(Date.Now)))

            End If

            ' The bound entity is notified after the event handlers have run.
            If _DataObject IsNot Nothing Then

                Call raiseObjectValueEvents()

            End If

        End If

    End Sub

    ''' <summary>
    ''' 触发事件 <see cref="eManualValueOpened"/> 用于 <see cref="GaugeDataStatus"/>, <see cref="TankMonitor"/>
    ''' </summary>
    Public Sub raiseEventManualValueOpened()

        If Not mDisposed Then

            If eManualValueOpenedEvent IsNot Nothing Then

                ' A missing value is passed to handlers as 0.
                RaiseEvent eManualValueOpened(Me, New ValueEventArgs(Of Decimal)(mDecValue.GetValueOrDefault(0), mValueTime.GetValueOrDefault(Date.Now)))

            End If

            If _DataObject IsNot Nothing Then

                Call raiseObjectValueEvents()

            End If

        End If


    End Sub

    ''' <summary>
    ''' 触发事件 <see cref="eManualValueClosed"/> 用于 <see cref="GaugeDataStatus"/>, <see cref="TankMonitor"/>
    ''' </summary>
    Public Sub raiseEventManualValueClosed()

        If Not mDisposed Then

            If eManualValueClosedEvent IsNot Nothing Then

                RaiseEvent eManualValueClosed(Me, EventArgs.Empty)

            End If

            If _DataObject IsNot Nothing Then

                Call raiseObjectValueEvents()

            End If

        End If

    End Sub

    Public Sub raiseEventsValueTimeChanged()

        If Not mDisposed AndAlso
            eValueTimeChangedEvent IsNot Nothing Then

            RaiseEvent eValueTimeChanged(Me, EventArgs.Empty)


        End If

    End Sub

    Public Sub raiseEventsStatusTimeChanged()

        If Not mDisposed AndAlso
            eStatusTimeChangedEvent IsNot Nothing Then

            RaiseEvent eStatusTimeChanged(Me, EventArgs.Empty)


        End If

    End Sub


    Protected Sub raiseObjectValueEvents()

        If _DataObject IsNot Nothing Then

            ' Notification order is: row state update first, then property-changed, then
            ' value-changed carrying the current and backup values.
            _DataObject.autoChangeRowState()

            If _ValuePropertyInfo IsNot Nothing Then

                _DataObject.sendPropertyChanged(_ValuePropertyInfo.Name)

                _DataObject.raiseValueChangedEvent(ValueChangedEventArgs.create(_ValuePropertyInfo.Name, mValue, mBackValue))

            Else

                ' Without a bound property the notifications use an empty name and the name-less
                ' create overload.
                _DataObject.sendPropertyChanged("")

                _DataObject.raiseValueChangedEvent(ValueChangedEventArgs.create(mValue, mBackValue))

            End If

        End If

    End Sub

#End Region

#Region "Private Variants"

    ''' <summary>
    ''' 数据描述
    ''' </summary>
    <DisplayName("mCaption")>
    <JsonPropertyAttribute>
    Public Property T As String

    ''' <summary>
    ''' 数值状态
    ''' </summary>
    <DisplayName("mValueStatus")>
    <JsonPropertyAttribute>
    Public Property B As EMDataStatus

    ''' <summary>
    ''' 数值状态信息
    ''' </summary>
    Private _StatusInfoList As Dictionary(Of EMDataStatus, String)

    ''' <summary>
    ''' 数值状态信息
    ''' </summary>
    <DisplayName("mStatusInfoList")>
    <JsonPropertyAttribute>
    Public Property C As Dictionary(Of EMDataStatus, String)
        Get

            ' The getter recreates the dictionary under the lock whenever it is Nothing, for
            ' example after the setter received Nothing from JSON.
            SyncLock mLock

                If _StatusInfoList Is Nothing Then
                    _StatusInfoList = New Dictionary(Of EMDataStatus, String)
                End If

                Return _StatusInfoList

            End SyncLock

        End Get
        Set(value As Dictionary(Of EMDataStatus, String))
            ' The setter keeps the caller's dictionary instance rather than a copy, and it takes
            ' no lock.
            _StatusInfoList = value
        End Set
    End Property

    ''' <summary>
    ''' 数值开始状态时间
    ''' </summary>
    <DisplayName("mValueTime")>
    <JsonPropertyAttribute>
    Public Property D As System.Nullable(Of DateTime)

    ''' <summary>
    ''' 状态开始时间
    ''' </summary>
    <DisplayName("mStatusTime")>
    <JsonPropertyAttribute>
    Public Property H As System.Nullable(Of DateTime)

    ''' <summary>
    ''' 上一个数值，主要用于手工值关闭时的还原
    ''' </summary>
    <DisplayName("mBackValue")>
    <JsonPropertyAttribute>
    Public Property E As Object

    ''' <summary>
    ''' 数值
    ''' </summary>
    <DisplayName("mValue")>
    <JsonPropertyAttribute>
    Public Property V As Object

    ''' <summary>
    ''' 进入当前 <see cref="mBackValue"/> 状态的时间
    ''' </summary>
    <DisplayName("mBackValueTime")>
    <JsonPropertyAttribute>
    Public Property F As System.Nullable(Of DateTime)

    ''' <summary>
    ''' A backup is restored only if it was taken less than this many minutes ago. For example, with
    ''' a backup at 10:00:00, a restore at 10:00:40 (0.67 min) succeeds, but one at 10:01:10 does
    ''' not.
    ''' </summary>
    Public _BackValueKeepMinute As Integer = 1

    ''' <summary>
    ''' 重算剩余秒 每一秒是负一次，因此这里也配置成秒数，这仅适用于GAUGE界面
    ''' </summary>
    <DisplayName("mOvertimeSecond")>
    <JsonPropertyAttribute>
    Public Property G As Integer = 0

    ''' <summary>
    ''' Range and overtime limits. checkRangeAndOverTime and closeManualValueAndCheck read it, and
    ''' Nothing switches the range checks off.
    ''' </summary>
    Private _RangAndOverTime As ETRangConfig
    ''' <summary>
    ''' Property whose value on _DataObject is range-checked and whose name is used in entity
    ''' notifications.
    ''' </summary>
    Private _ValuePropertyInfo As PropertyInfo

    Protected _DataObject As EntityNotifyableBase
    Protected _SystemConfigOK As Boolean
    Protected _SystemTimer As ISystemTimer
    Protected _GlobalProperty As IGlobalProperty
    Protected _UnitManager As IUnitManager


#End Region

#Region "Public Property"
    ''' <summary>
    ''' 描述
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>用于标生标签后面的文字</remarks>
    Public Property mCaption As String
        Get
            Return T
        End Get
        Set(value As String)
            T = value
        End Set
    End Property

    ''' <summary>
    ''' 当前状态
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property mValueStatus As EMDataStatus
        Get
            Return B
        End Get
        Set(value As EMDataStatus)
            B = value
        End Set
    End Property

    ''' <summary>
    ''' 各个状态的描述文字
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property mStatusInfoList As Dictionary(Of EMDataStatus, String)
        Get
            ' Goes through C, so reading it also recreates a missing dictionary.
            Return C
        End Get
        Set(value As Dictionary(Of EMDataStatus, String))
            C = value
        End Set
    End Property

    ''' <summary>
    ''' 数值产生时间. <br/>
    ''' 主要用于Alarm管理, Alarm只识别状态是在 <see cref="mValueTime"/> 时间产生, 忽略 <see cref="mValueStatus"/> 状态的时间 
    ''' </summary>
    ''' <returns></returns>
    Public Property mValueTime As System.Nullable(Of DateTime)
        Get
            Return D
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))

            ' Every assignment raises eValueTimeChanged, even when the time is unchanged. The
            ' overtime check measures elapsed time from this value.
            D = value
            raiseEventsValueTimeChanged()

        End Set
    End Property

    ''' <summary>
    ''' 状态产生时间.
    ''' </summary>
    ''' <returns></returns>
    Public Property mStatusTime As System.Nullable(Of DateTime)
        Get
            Return H
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))

            ' Every assignment raises eStatusTimeChanged.
            H = value
            raiseEventsStatusTimeChanged()

        End Set
    End Property

    ''' <summary>
    ''' 备份值：进入 <see cref="mValueStatus"/> 状态时的旧值, 如无值则为Nothing
    ''' </summary>
    ''' <returns></returns>
    Public Property mBackValue As Object
        Get
            Return E
        End Get
        Set(ByVal value As Object)
            E = value
        End Set
    End Property

    ''' <summary>
    ''' 当前值
    ''' </summary>
    ''' <returns></returns>
    Public Property mValue As Object
        Get
            Return V
        End Get
        Set(ByVal value As Object)
            V = value
        End Set
    End Property

    Public Property mDecValue As System.Nullable(Of Decimal)
        Get
            ' Nothing maps to no value. Otherwise CDec requires the stored object to be
            ' convertible to Decimal.
            If V Is Nothing Then
                Return Nothing
            Else
                Return CDec(V)
            End If

        End Get
        Set(value As System.Nullable(Of Decimal))
            V = value
        End Set
    End Property

    ''' <summary>
    ''' 进入当前 <see cref="mBackValue"/> 状态的时间. 
    ''' </summary>
    ''' <returns></returns>
    Public Property mBackValueTime As System.Nullable(Of DateTime)
        Get
            Return F
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            F = value
        End Set
    End Property


    ''' <summary>
    ''' 重算秒. 
    ''' </summary>
    ''' <returns></returns>
    Public Property mOvertimeSecond As Integer
        Get
            Return G
        End Get
        Set(value As Integer)

            ' No event is raised. The new limit takes effect at the next checkRangeAndOverTime.
            G = value

        End Set
    End Property

#End Region

#Region "Determine Property"

    ''' <summary>
    ''' Flag snapshot taken before a change. onStatusChanged(True) and several mutators compare
    ''' against it to decide whether anything changed.
    ''' </summary>
    Private _OldStatus As EMDataStatus

    Public Overridable Function Clone() As Object Implements ICloneable.Clone

        ' Clone returns an unbound copy: no entity, property, range config, timer, global property
        ' or event handlers are carried over.
        Dim wNew As New DataStatusManage(mCaption)
        Dim withNew = wNew

        withNew.B = B
        ' A new dictionary is built, so editing the clone's texts does not touch the source.
        withNew.C = C.ToDictionary(Function(p)
                                       Return p.Key
                                   End Function,
                                   Function(p)
                                       Return p.Value
                                   End Function)
        withNew.D = D
        withNew.E = E
        withNew.F = F
        withNew.G = G
        withNew.H = H
        withNew.V = V


        Return wNew

    End Function

    Public Overridable Sub copyTo(pNew As DataStatusManage)

        If pNew IsNot Nothing Then
            Dim withNew = pNew
            Dim withThis = Me

            ' Writes the backing properties directly, so the target's time setters raise no time
            ' events.
            withNew.B = Me.B
            withNew.C = withThis.C.ToDictionary(Function(p)
                                                    Return p.Key
                                                End Function,
                                                Function(p)
                                                    Return p.Value
                                                End Function)
            withNew.D = Me.D
            withNew.E = Me.E
            withNew.F = Me.F
            withNew.G = Me.G
            withNew.H = Me.H
            withNew.V = withThis.V

            ' The target then raises value-changed and an unchecked status-changed event, whether
            ' or not anything actually differed.
            withNew.raiseEventsValueChanged()
            withNew.onStatusChanged(False)

        End If

    End Sub

    ''' <summary>
    ''' 开始执行手工值
    ''' </summary>
    ''' <param name="pReceiver"></param>
    ''' <param name="pGaugeValueType"></param>
    ''' <param name="pValueFieldPropertyInfo">手工值对像的属性, 方法结束后将改变 <paramref name="pObject"/> 对像的该属性的值为 <paramref name="pNewValue"/>.</param>
    ''' <param name="pObject">手工值对像, 须包含 <paramref name="pValueFieldPropertyInfo"/> 属性, 方法结束后将改变该对像的 <paramref name="pValueFieldPropertyInfo"/> 属性的值为 <paramref name="pNewValue"/>.</param>
    ''' <param name="pNewValue">需要改变的值</param>
    ''' <param name="pOvertimeMinute">重算分钟</param>
    ''' <param name="pManualInfo">手工值描述，如不指定则从 <paramref name="pValueFieldPropertyInfo"/> 的 <see cref="DisplayNameAttribute"/> 特行中获取</param>
    ''' <returns></returns>
    Public Function openManualValue(ByVal pReceiver As IManualValueReceiver,
                                    ByVal pGaugeValueType As EnumGaugeValueType,
                                    ByVal pValueFieldPropertyInfo As PropertyInfo,
                                    ByVal pObject As Object,
                                    ByVal pNewValue As Decimal,
                                    ByVal pOvertimeMinute As Integer,
                                    Optional ByVal pManualInfo As String = "手工值") As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult
        End If

        ' All state changes happen in openManualValueAndCheck. This wrapper adds the public events
        ' and the receiver notification only on success.
        Dim wResult As SuccessFailResult = openManualValueAndCheck(pValueFieldPropertyInfo, pObject, pNewValue, pOvertimeMinute, pManualInfo)

        If wResult.mResult = EMSuccessFail.Success Then
            Call raiseEventsValueChanged()
            Call raiseEventStatusChanged()
            If pReceiver IsNot Nothing Then
                ' The receiver gets the value type, the new value and the overtime in minutes.
                pReceiver.manualValueOpened(New GaugeValueReceivedEventArgs(pGaugeValueType, pNewValue, pOvertimeMinute))
            End If
        End If

        Return wResult.getSelf

    End Function

    ''' <summary>
    ''' 开始执行手工值
    ''' </summary>
    ''' <param name="pReceiver"></param>
    ''' <param name="pGaugeValueType"></param>
    ''' <param name="pPropertyInfo">手工值对像的属性, 方法结束后将改变 <paramref name="pObject"/> 对像的该属性的值为 <paramref name="pNewValue"/>.</param>
    ''' <param name="pObject">手工值对像, 须包含 <paramref name="pPropertyInfo"/> 属性, 方法结束后将改变该对像的 <paramref name="pPropertyInfo"/> 属性的值为 <paramref name="pNewValue"/>.</param>
    ''' <param name="pNewValue">需要改变的值</param>
    ''' <param name="pOvertimeMinute">重算分钟</param>
    ''' <param name="pManualInfo">手工值描述，如不指定则从 <paramref name="pPropertyInfo"/> 的 <see cref="DisplayNameAttribute"/> 特行中获取</param>
    ''' <returns></returns>
    Public Function openManualValue(ByVal pReceiver As IManualValueReceiver,
                                    ByVal pGaugeValueType As EnumGaugeValueType,
                                    ByVal pPropertyInfo As PropertyInfo,
                                    ByVal pObject As Object,
                                    ByVal pNewValue As Double,
                                    ByVal pOvertimeMinute As Integer,
                                    Optional ByVal pManualInfo As String = "手工值") As SuccessFailResult


        ' CDec converts the Double; a value outside Decimal's range throws OverflowException
        ' before anything changes.
        Return openManualValue(pReceiver,
                               pGaugeValueType,
                               pPropertyInfo,
                               pObject,
                               CDec(pNewValue),
                               pOvertimeMinute,
                               pManualInfo)


    End Function


    ''' <summary>
    ''' 开始执行手工值
    ''' </summary>
    ''' <param name="pPropertyInfo">手工值对像的属性, 方法结束后将改变 <paramref name="pObject"/> 对像的该属性的值为 <paramref name="pNewValue"/>.</param>
    ''' <param name="pObject">手工值对像, 须包含 <paramref name="pPropertyInfo"/> 属性, 方法结束后将改变该对像的 <paramref name="pPropertyInfo"/> 属性的值为 <paramref name="pNewValue"/>.</param>
    ''' <param name="pNewValue">需要改变的值</param>
    ''' <param name="pOvertimeMinute">重算分钟</param>
    ''' <param name="pManualInfo">手工值描述，如不指定则从 <paramref name="pPropertyInfo"/> 的 <see cref="DisplayNameAttribute"/> 特行中获取</param>
    ''' <returns></returns>
    Public Function openManualValue(ByVal pPropertyInfo As PropertyInfo,
                                    ByVal pObject As Object,
                                    ByVal pNewValue As Decimal,
                                    ByVal pOvertimeMinute As Integer,
                                    Optional ByVal pManualInfo As String = "手工值") As SuccessFailResult

        Dim wResult As SuccessFailResult

        wResult = openManualValueAndCheck(pPropertyInfo, pObject, pNewValue, pOvertimeMinute, pManualInfo)

        If wResult.mResult = EMSuccessFail.Success Then
            Call raiseEventsValueChanged()
            Call raiseEventStatusChanged()

        End If

        Return wResult.getSelf


    End Function

    Protected Function openManualValueAndCheck(ByVal pValueFieldPropertyInfo As PropertyInfo,
                                               ByVal pObject As Object,
                                               ByVal pNewValue As Decimal,
                                               ByVal pOvertimeMinute As Integer,
                                               Optional ByVal pManualInfo As String = "手工值") As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult

        Else

            ' Removing Manual silently first makes the add below take the not-present branch of
            ' addSingleStatusSecond. That branch clears the conflicting flags and stores fresh
            ' text even when a manual value was already open.
            removeStatus(EMDataStatus.Manual, True)

            ' Writes the new value into the caller's object before the internal value is pushed.
            ' pValueFieldPropertyInfo must not be Nothing, because IsDefined is called on it
            ' below.
            PropertyInfoHelper.writePropertyValue(pValueFieldPropertyInfo, pObject, pNewValue, Nothing)

            ' Minutes become seconds, for example 30 becomes 1800. A value of 0 disables the
            ' overtime check, which requires a positive limit.
            Dim wNewOvertimeSecond = pOvertimeMinute * 60

            If wNewOvertimeSecond <> mOvertimeSecond Then
                mOvertimeSecond = wNewOvertimeSecond
            End If

            ' Backs up the previous value and runs the range check while Manual is still absent.
            Dim wResult As SuccessFailResult = pushInnerValueAndBackValueAndCheckRange(pNewValue)

            If pValueFieldPropertyInfo.IsDefined(GetType(DisplayNameAttribute), True) Then

                Dim wDisplayName As DisplayNameAttribute = Attribute.GetCustomAttribute(pValueFieldPropertyInfo, GetType(DisplayNameAttribute))
                ' When the property carries DisplayName, the manual text becomes the manual prefix
                ' plus that name, replacing pManualInfo.
                pManualInfo = "手工" & wDisplayName.DisplayName

            End If

            ' Adding Manual removes the noneffective and exception flags plus Normal and Action.
            ' MinAlarm, MaxAlarm and the safe-range alarms found by the check above are kept.
            addSingleStatus(EMDataStatus.Manual, pManualInfo)

            If wResult.mResult = EMSuccessFail.Success Then
                Call raiseEventsValueChanged()
            End If

            Return wResult

        End If


    End Function

    ''' <summary>
    ''' 开始执行手工值
    ''' </summary>
    ''' <param name="pPropertyInfo">手工值对像的属性, 方法结束后将改变 <paramref name="pObject"/> 对像的该属性的值为 <paramref name="pNewValue"/>.</param>
    ''' <param name="pObject">手工值对像, 须包含 <paramref name="pPropertyInfo"/> 属性, 方法结束后将改变该对像的 <paramref name="pPropertyInfo"/> 属性的值为 <paramref name="pNewValue"/>.</param>
    ''' <param name="pNewValue">需要改变的值</param>
    ''' <param name="pOvertimeMinute">重算分钟</param>
    ''' <param name="pManualInfo">手工值描述，如不指定则从 <paramref name="pPropertyInfo"/> 的 <see cref="DisplayNameAttribute"/> 特行中获取</param>
    ''' <returns></returns>
    Public Function openManualValue(ByVal pPropertyInfo As PropertyInfo,
                                    ByVal pObject As Object,
                                    ByVal pNewValue As Double,
                                    ByVal pOvertimeMinute As Integer,
                                    Optional ByVal pManualInfo As String = "手工值") As SuccessFailResult


        ' This overload returns the check result directly, so the only status event comes from the
        ' addSingleStatus inside openManualValueAndCheck.
        Return openManualValueAndCheck(pPropertyInfo,
                                       pObject,
                                       CDec(pNewValue),
                                       pOvertimeMinute,
                                       pManualInfo)


    End Function

    Public Function closeManualValueCore(ByVal pReceiver As IManualValueReceiver,
                                     ByVal pGaugeValueType As EnumGaugeValueType,
                                     ByVal pPropertyInfo As PropertyInfo,
                                     ByVal pObject As Object) As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult
        End If

        Dim wResult As SuccessFailResult

        ' All restoring happens in closeManualValueAndCheck. This wrapper adds the events and the
        ' receiver notification on success.
        wResult = closeManualValueAndCheck(pPropertyInfo, pObject)

        If wResult.mResult = EMSuccessFail.Success Then
            Call raiseEventsValueChanged()
            Call raiseEventStatusChanged()

            If pReceiver IsNot Nothing Then
                ' The receiver gets the value after any backup restore, converted by
                ' NumericHelper.
                pReceiver.manualValueClosed(New GaugeValueReceivedEventArgs(pGaugeValueType, NumericHelper.getDecimalNumeric(mValue)))
            End If

        End If

        Return wResult.getSelf


    End Function

    Public Function closeManualValueAndCheck(ByVal pPropertyInfo As PropertyInfo,
                                             ByVal pObject As Object) As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult
        End If

        Dim wResult As SuccessFailResult

        ' If Manual was not set, this returns do-nothing and none of the restore steps below run.
        wResult = closeManualStatusInner()

        If wResult.mResult = EMSuccessFail.Success Then

            If _RangAndOverTime IsNot Nothing Then

                ' The overtime comes back from the range config's fOverTime and is used as stored,
                ' without the minute-to-second conversion that the constructors apply.
                mOvertimeSecond = _RangAndOverTime.fOverTime.GetValueOrDefault(0)

            End If

            If mBackValueTime IsNot Nothing Then

                Dim wCurrentDateTime As Date = Date.Now
                Dim wSpan = wCurrentDateTime.Subtract(mBackValueTime.Value)

                ' Example: with a backup taken at 10:00:00 and a close at 10:00:30, the span is
                ' 0.5 min, which is below the 1-minute default, so a numeric backup is restored.
                If wSpan.TotalMinutes < _BackValueKeepMinute AndAlso NumericHelper.isNumeric(mBackValue, False) Then

                    Dim wOldDecimalValue As Decimal = NumericHelper.getDecimalNumeric(mBackValue)
                    ' The restored value goes back into the caller's object as well as into
                    ' mValue.
                    PropertyInfoHelper.writePropertyValue(pPropertyInfo, pObject, wOldDecimalValue, Nothing)

                    ' mValue is set directly with no new backup. mValueTime takes the backup's
                    ' time, so the overtime clock continues from when the backup was taken.
                    mValue = wOldDecimalValue
                    mValueTime = mBackValueTime

                End If

            End If

            ' Range and overtime are re-evaluated now that Manual is gone.
            checkRangeAndOverTime(Me, EventArgs.Empty)

            Return SuccessFailResult.mSuccessResult

        End If

        Return wResult


    End Function

    Protected Function closeManualStatusInner() As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult
        End If

        If notContainStatus(EMDataStatus.Manual) Then

            Return SuccessFailResult.mDoNothingResult

        Else

            ' removeStatus raises a status event when the flags change.
            Return removeStatus(EMDataStatus.Manual)

        End If

    End Function


    Public Function closeManualValueOnly() As SuccessFailResult

        ' Removes only the flag; no value is restored and no range check runs.
        Return closeManualStatusInner()

    End Function

    ''' <summary>
    ''' 值设置为手工状态, 同时改变状态，手工状态如果有异常状态不改变值，第二方法closeValue退出手工时才检查
    ''' </summary>
    ''' <param name="pValueField"></param>
    ''' <param name="pNewValue"></param>
    ''' <param name="pManualInfo"></param>
    Public Function setManualValue(ByRef pValueField As System.Nullable(Of Decimal),
                                   ByVal pNewValue As Decimal,
                                   Optional ByVal pManualInfo As String = "手工值") As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult
        End If

        Dim wOldStaus As EMDataStatus = mValueStatus
        ' A zero overtime keeps the overtime check from adding Outtime while the value is manual.
        mOvertimeSecond = 0
        ' setStatus replaces every flag with Manual alone and discards all other texts.
        setStatus(EMDataStatus.Manual, pManualInfo)

        If wOldStaus <> mValueStatus Then
            Call raiseEventStatusChanged()
        End If

        ' innerSetValue writes the parsed value into pValueField and pushes it, backing up the
        ' previous value.
        Dim wResult As SuccessFailResult = innerSetValue(pValueField,
                                                         pNewValue)

        If wResult.mResult = EMSuccessFail.Success Then
            Call raiseEventsValueChanged()
        End If

        ' The caller receives the success result in every case; the parse outcome only decides
        ' whether the value event fires.
        Return SuccessFailResult.mSuccessResult

    End Function

    ''' <summary>
    ''' 设置范围和重算, 必须在所有设置值时，从方法里面设置，
    ''' 判断范围和重算时通过定时器的 eOverMinute事件 。<br/>
    ''' 如不需要检查范围及Overtime，也需调用此方法且设置为Nothing
    ''' </summary>
    ''' <param name="pDataObject"></param>
    ''' <param name="pFieldPropertyInfo"></param>
    ''' <param name="pRangAndOverTime"></param>
    Public Sub bindDataFieldRangAndOvertime(ByVal pDataObject As EntityNotifyableBase,
                                            ByVal pFieldPropertyInfo As PropertyInfo,
                                            ByVal pRangAndOverTime As ETRangConfig)

        If Not disposedValue Then

            ' bindObjectAndField keeps the earlier binding when either argument is Nothing. The
            ' range config is bound regardless.
            bindObjectAndField(pDataObject, pFieldPropertyInfo)

            bindRangAndOvertime(pRangAndOverTime)

        End If


    End Sub

    Public Sub bindRangAndOvertime(ByVal pRangAndOverTime As ETRangConfig)

        If Not disposedValue Then

            ' Passing Nothing turns range checks off, but the overtime check below still runs.
            Me._RangAndOverTime = pRangAndOverTime

            If _RangAndOverTime IsNot Nothing Then

                ' The overtime is taken from the config unless Manual is set, so a manual overtime
                ' is not overwritten. A config without fOverTime keeps the current overtime.
                If _RangAndOverTime.fOverTime IsNot Nothing AndAlso
                        notContainStatus(EMDataStatus.Manual) Then

                    mOvertimeSecond = _RangAndOverTime.fOverTime.GetValueOrDefault(0)

                End If

            End If

            ' Evaluates the new limits immediately instead of waiting for the next timer tick.
            checkRangeAndOverTime(Me, EventArgs.Empty)

        End If

    End Sub

    ''' <summary>
    ''' Set only while checkRangeAndOverTime runs; it makes onStatusChanged skip its events.
    ''' </summary>
    Private _disableStatusChangedEvent As Boolean

    ''' <summary>
    ''' Has an event-handler signature so the timer can call it directly. Each call works from the
    ''' current time, the stored value time and the bound entity property.
    ''' </summary>
    Public Sub checkRangeAndOverTime(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not disposedValue Then
            If _SystemConfigOK Then
                ' Snapshot used in Finally to raise a single event for all the changes made here.
                Dim wOldStatus As EMDataStatus = mValueStatus


                Try
                    _disableStatusChangedEvent = True

                    '1.在初次设定而执行checkoutRangAndOvertime函数时，Overtime可能尚未设定
                    '2.在第二次设定时，使用之前设定的Overtime对原来无状态的gauge有效果
                    'gauge的重算
                    If mOvertimeSecond > 0 AndAlso
                        mValueTime IsNot Nothing Then
                        Dim wNowTime As Date
                        Dim wSpan As TimeSpan

                        wNowTime = Date.Now '各ROW需要独自的NOW，不能在外面更新NOW,否则所有行的时间一样
                        wSpan = wNowTime.Subtract(mValueTime.Value)

                        ' Example: with a 300 s limit and value time 10:00:00, a check at 10:05:01
                        ' gives 301 s and adds Outtime, while a check at 10:04:59 removes it.
                        ' Exactly 300 s does not count as over.
                        If wSpan.TotalSeconds > mOvertimeSecond Then
                            ' For Outtime, addSingleStatusSecond removes only Normal before
                            ' adding. The Nothing text selects the default message.
                            addSingleStatusSecond(EMDataStatus.Outtime, Nothing)
                        Else
                            removeStatus(EMDataStatus.Outtime, False)
                        End If
                    Else
                        ' With no limit or no value time, any stale Outtime is cleared.
                        If containStatus(EMDataStatus.Outtime) Then
                            removeStatus(EMDataStatus.Outtime, False)
                        End If
                    End If

                    If _RangAndOverTime IsNot Nothing Then

                        If _DataObject IsNot Nothing Then

                            If _ValuePropertyInfo IsNot Nothing Then

                                ' Range checks read the bound entity property, not mValue. Nothing
                                ' happens unless entity, property and config are all bound and the
                                ' property value is numeric.
                                Dim wAlertValue As Object = _ValuePropertyInfo.GetValue(_DataObject, Nothing)

                                If wAlertValue IsNot Nothing AndAlso
                                        IsNumeric(wAlertValue) Then

                                    Dim wNewValue As Decimal = Convert.ToDecimal(wAlertValue)

                                    ' The four bounds are checked independently in the order
                                    ' SafeMin, Min, SafeMax, Max, and a missing bound leaves its
                                    ' flag alone. Example: with fSafeMin 5, fMin 10 and value 7,
                                    ' SafeMinAlarm is removed (7 ≥ 5) and MinAlarm is added (7 <
                                    ' 10). Adding a min-side alarm removes both max-side alarms
                                    ' and the noneffective flags.
                                    If _RangAndOverTime.fSafeMin IsNot Nothing Then

                                        If wNewValue < _RangAndOverTime.fSafeMin Then
                                            addSingleStatusSecond(EMDataStatus.SafeMinAlarm, "超过最低安全范围值")
                                        Else
                                            removeStatus(EMDataStatus.SafeMinAlarm, True)
                                        End If

                                    End If

                                    If _RangAndOverTime.fMin IsNot Nothing Then

                                        If wNewValue < _RangAndOverTime.fMin Then
                                            addSingleStatusSecond(EMDataStatus.MinAlarm, "超过最低范围值")
                                        Else
                                            removeStatus(EMDataStatus.MinAlarm, True)
                                        End If

                                    End If

                                    If _RangAndOverTime.fSafeMax IsNot Nothing Then

                                        If wNewValue > _RangAndOverTime.fSafeMax Then
                                            addSingleStatusSecond(EMDataStatus.SafeMaxAlarm, "超过最高安全范围值")
                                        Else
                                            removeStatus(EMDataStatus.SafeMaxAlarm, True)
                                        End If

                                    End If

                                    If _RangAndOverTime.fMax IsNot Nothing Then

                                        If wNewValue >
                                                _RangAndOverTime.fMax Then
                                            addSingleStatusSecond(EMDataStatus.MaxAlarm, "超过最高范围值")
                                        Else
                                            removeStatus(EMDataStatus.MaxAlarm, True)
                                        End If

                                    End If

                                End If

                            End If

                        End If


                    End If
                Finally

                    ' Cleared in Finally so an exception cannot leave events suppressed. One
                    ' unchecked event then fires if the flags changed overall.
                    _disableStatusChangedEvent = False

                    If wOldStatus <> mValueStatus Then
                        raiseEventStatusChanged()
                    End If

                End Try

            End If

        End If

    End Sub

    Public Function isEffectiveStatus() As Boolean

        ' True when no bit of the noneffective sum is set; isNoneEffectiveStatus below is its
        ' exact complement.
        If Me.notContainStatus(noneffectiveStatusSum) Then
            Return True
        Else
            Return False
        End If


    End Function

    Public Function isNoneEffectiveStatus() As Boolean
        If Me.containStatus(noneffectiveStatusSum) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function isNormalStatus() As Boolean
        ' Manual, Action, Normal, UpdateData, DependOthers and WaitMeting are not in the unnormal
        ' sum, so they still count as normal.
        If Me.notContainStatus(unNormalStatusSum) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function isNoneNormalStatus() As Boolean
        If Me.containStatus(unNormalStatusSum) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function isDisableStatus() As Boolean
        If Me.containStatus(EMDataStatus.Disable) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function isActionStatus() As Boolean

        If Me.containStatus(EMDataStatus.Action) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function setAction(Optional ByVal pMessage As String = "") As SuccessFailResult

        ' Uses setStatus, so Action replaces every other flag. This differs from the Action rule
        ' in addSingleStatusSecond, which keeps most flags.
        Return setStatus(EMDataStatus.Action, pMessage)

    End Function

    Public Function removeAction() As SuccessFailResult

        Return removeStatus(EMDataStatus.Action)

    End Function

    Public Function isManualStatus() As Boolean

        If Me.containStatus(EMDataStatus.Manual) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function isFixedStatus() As Boolean

        Return containStatus(EMDataStatus.Fixed)

    End Function

    Public Function notContainStatus(ByVal pStatus As EMDataStatus) As Boolean

        ' For a composite argument, the result is True only if none of its bits are set.
        Return (mValueStatus And pStatus) = 0

    End Function

    Protected ReadOnly Property noneffectiveStatusSum As EMDataStatus
        Get

            ' The flags that make the value unusable. Several other sums build on this one.
            Return EMDataStatus.NullValue Or
                   EMDataStatus.Disable Or
                   EMDataStatus.ErrorSetting Or
                   EMDataStatus.NotReady Or
                   EMDataStatus.Alarm


        End Get
    End Property

    Protected ReadOnly Property unNormalStatusSum As EMDataStatus
        Get
            ' Extends the noneffective sum with overtime, range, fixed and refresh flags.
            Return noneffectiveStatusSum Or
                   EMDataStatus.Outtime Or
                   rangeAlarmStatusSum Or
                   EMDataStatus.AutoNormalRangeValue Or
                   EMDataStatus.Fixed Or
                   EMDataStatus.RefreshData
        End Get
    End Property

    Protected ReadOnly Property rangeAlarmStatusSum As EMDataStatus
        Get
            ' Includes WaitMeter alongside the four range alarms.
            Return EMDataStatus.SafeMinAlarm Or
                   EMDataStatus.SafeMaxAlarm Or
                   EMDataStatus.MinAlarm Or
                   EMDataStatus.MaxAlarm Or
                   EMDataStatus.WaitMeter
        End Get
    End Property

    Public Function removeUnnormalStatus(ByVal resetInfo As String,
                                         Optional ByVal pNotRaiseEvent As Boolean = False) As SuccessFailResult

        ' The 3 s wait covers the nested call and the Normal text write as one unit.
        If Monitor.TryEnter(mLock, 3000) Then

            Try

                ' The nested call takes the same lock again, which succeeds because Monitor is
                ' reentrant for the owning thread.
                Dim wResult As SuccessFailResult = removeUnnormalStatus(pNotRaiseEvent)

                If wResult.mResult = EMSuccessFail.Success Then
                    ' Normal is added through addSingleStatusThird, which ORs the flag in without
                    ' conflict rules or an event, and only after something was removed.
                    Call addSingleStatusThird(EMDataStatus.Normal, resetInfo)
                End If

                Return wResult.getSelf

            Finally
                Monitor.Exit(mLock)

            End Try
        Else
            Return SuccessFailResult.mDoNothingResult

        End If

    End Function

    ''' <summary>
    ''' 清除不正常状态, 清除各值的警告，超出范围及异常报警后，自动清除以上状态用
    ''' 注意人工值不能清除
    ''' </summary>
    Public Function removeUnnormalStatus(Optional ByVal pNotRaiseEvent As Boolean = False) As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult

        Else
            _OldStatus = mValueStatus

            Dim wResult As SuccessFailResult = SuccessFailResult.mDoNothingResult

            If Monitor.TryEnter(mLock, 3000) Then

                Try

                    ' Manual is not in the unnormal sum, so a manual value survives this reset.
                    wResult = removeStatusSecond(unNormalStatusSum)

                Finally
                    Monitor.Exit(mLock)

                End Try

                If wResult.mResult = EMSuccessFail.Success AndAlso
                    Not pNotRaiseEvent Then

                    Call raiseEventStatusChanged()

                End If

                Return wResult

            Else
                Return SuccessFailResult.mDoNothingResult

            End If

        End If


    End Function

    ''' <summary>
    ''' 清除各值的警告，超出范围及异常报警值
    ''' </summary>
    ''' <returns></returns>
    Public Function removeRangeAlarmStatus(Optional ByVal pNotRaiseEvent As Boolean = False) As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult

        Else
            _OldStatus = mValueStatus

            Dim wResult As SuccessFailResult = SuccessFailResult.mDoNothingResult

            If Monitor.TryEnter(mLock, 3000) Then

                Try

                    ' Clears the range alarms and WaitMeter but keeps the noneffective flags.
                    wResult = removeStatusSecond(rangeAlarmStatusSum)

                Finally
                    Monitor.Exit(mLock)

                End Try

                If wResult.mResult = EMSuccessFail.Success AndAlso
                    Not pNotRaiseEvent Then

                    Call raiseEventStatusChanged()

                End If

                Return wResult

            Else
                Return SuccessFailResult.mDoNothingResult

            End If

        End If

    End Function


    Public Function removeRangeAlarmAndFalutStatus(Optional ByVal pNotRaiseEvent As Boolean = False) As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult

        Else
            _OldStatus = mValueStatus

            Dim wResult As SuccessFailResult = SuccessFailResult.mDoNothingResult

            If Monitor.TryEnter(mLock, 3000) Then

                Try

                    ' Same as removeRangeAlarmStatus, but also clears Alarm.
                    wResult = removeStatusSecond(rangeAlarmStatusSum Or EMDataStatus.Alarm)

                Finally
                    Monitor.Exit(mLock)

                End Try

                If wResult.mResult = EMSuccessFail.Success AndAlso
                    Not pNotRaiseEvent Then

                    Call raiseEventStatusChanged()

                End If

                Return wResult

            Else
                Return SuccessFailResult.mDoNothingResult

            End If

        End If

    End Function


    ''' <summary>
    ''' 设置 <see cref="EMDataStatus.Normal"/> 状态，用于 <see cref="GaugeDataStatus"/> 单个值时
    ''' </summary>
    ''' <param name="pMessage"></param>
    Public Sub setCommonStatusAndMessage(Optional ByVal pMessage As String = "")

        ' If the lock is not obtained within 3 s, the status is left as it was and the caller is
        ' not told.
        If Not mDisposed AndAlso
            Monitor.TryEnter(mLock, 3000) Then

            Try
                setStatus(EMDataStatus.Normal, pMessage)

            Finally
                Monitor.Exit(mLock)

            End Try

        End If

    End Sub


    ''' <summary>
    ''' 设置状态，导致当前值失效, 用于 <see cref="GaugeDataStatus"/>, <see cref="TankMonitor"/>, 如果需要同时重新设置当前值，则用 <see cref="setActiveAndValue(ByRef System.Nullable(Of Double), Object)"/>
    ''' </summary>
    ''' <param name="pStatus"></param>
    ''' <returns></returns>
    Public Function setStatus(ByVal pStatus As EMDataStatus, Optional ByVal pMessage As String = "") As SuccessFailResult

        '设置为新状态，不保留旧状态
        _OldStatus = mValueStatus
        ' Replaces the flags entirely rather than merging; the bits of the old status are dropped.
        mValueStatus = pStatus

        ' Assigned through the property, so eStatusTimeChanged fires.
        mStatusTime = Date.Now

        SyncLock mLock

            If _StatusInfoList Is Nothing Then

                _StatusInfoList = New Dictionary(Of EMDataStatus, String)

            Else

                ' All texts are discarded before the new ones are written.
                _StatusInfoList.Clear()

            End If

        End SyncLock

        ' The dictionary was just emptied, so each enum member overlapping pStatus gets a new
        ' entry. The text step therefore reports success whenever pStatus names at least one
        ' member.
        Dim wResult As SuccessFailResult = setStatusInfoInternal(pStatus, pMessage)

        If wResult.mResult = EMSuccessFail.Success OrElse
            _OldStatus <> mValueStatus Then

            ' The event is unchecked; either new text or a changed flag value counts as a change.
            Call raiseEventStatusChanged()
            Return SuccessFailResult.mSuccessResult

        Else

            Return SuccessFailResult.mDoNothingResult

        End If

    End Function

    ''' <summary>
    ''' 初始化设置状态的描述文字, 最早加入 <paramref name="pStatus"/> 文字，
    ''' 相同 <paramref name="pStatus"/> 的后面文字不会再次加入，除非文字完全不一样
    ''' </summary>
    ''' <param name="pStatus"></param>
    ''' <param name="pMessage"></param>
    ''' <returns></returns>
    Protected Function initStatus(ByVal pStatus As EMDataStatus, Optional ByVal pMessage As String = "") As SuccessFailResult

        _OldStatus = mValueStatus

        ' Bits are merged only when none of pStatus is already present. With a partly overlapping
        ' composite pStatus the flags stay as they were, although the texts below are still
        ' written.
        If (mValueStatus And pStatus) = 0 Then

            mValueStatus = mValueStatus Or pStatus
            H = Date.Now

        End If

        Return setStatusInfoInternal(pStatus, pMessage)

    End Function

    Public Function trySetStatus(ByVal pStatus As EMDataStatus, Optional ByVal pMessage As String = "") As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult

        ElseIf isManualStatus() AndAlso
            Not isHighLevelStatus(pStatus) Then

            ' While Manual is set, only a status for which isHighLevelStatus is true may replace
            ' the current one.
            Return SuccessFailResult.mDoNothingResult

        Else

            Dim wResult As SuccessFailResult = setStatus(pStatus,
                                                         pMessage)

            Return wResult.getSelf


        End If

    End Function
    Public Function isHighLevelStatus(ByVal pStatus As EMDataStatus) As Boolean

        ' Exact equality is required. For example, Manual Or Normal is not high level here, while
        ' containHighLevelStatus accepts it.
        If pStatus = EMDataStatus.Manual OrElse
            pStatus = EMDataStatus.UpdateData Then

            Return True

        Else

            Return False

        End If

    End Function

    Public Function containHighLevelStatus(ByVal pStatus As EMDataStatus) As Boolean

        ' Any overlap with Manual or UpdateData is enough.
        If (pStatus And EMDataStatus.Manual) > 0 OrElse
            (pStatus And EMDataStatus.UpdateData) > 0 Then

            Return True

        Else

            Return False

        End If


    End Function

    Public Function addMultiStatus(ByVal pAddStatus As EMDataStatus,
                                   ByVal pNotRaiseEvent As Boolean,
                                   Optional ByVal pStatusString As String = Nothing) As SuccessFailResult

        If disposedValue Then

            Return SuccessFailResult.mDoNothingResult

        Else

            _OldStatus = mValueStatus

            Dim wFields As FieldInfo()
            Dim wFundamental As EMDataStatus

            wFields = GetType(EMDataStatus).GetFields

            For Each wField In wFields

                If wField.FieldType Is GetType(EMDataStatus) Then

                    wFundamental = wField.GetValue(GetType(EMDataStatus))

                    '非同一个状态
                    If (wFundamental And pAddStatus) > 0 Then

                        ' Each member goes through its own conflict rules in enum declaration
                        ' order, so a later member can remove one added earlier in this loop, as
                        ' MinAlarm removes MaxAlarm.
                        addSingleStatusSecond(wFundamental, pStatusString)

                    End If

                End If

            Next

            ' The result depends only on whether the flags changed; text-only updates report
            ' do-nothing.
            If _OldStatus = mValueStatus Then

                Return SuccessFailResult.mDoNothingResult

            Else

                If Not pNotRaiseEvent Then
                    Call raiseEventStatusChanged()
                End If

                Return SuccessFailResult.mSuccessResult

            End If

        End If


    End Function

    Public Function addMultiStatus(ByVal pAddStatus As EMDataStatus,
                                   Optional ByVal pStatusString As String = Nothing) As SuccessFailResult


        ' This overload raises the status event when the flags change.
        Return addMultiStatus(pAddStatus,
                              False,
                              pStatusString)


    End Function


    ''' <summary>
    ''' 增加单一状态，状态不存在时将其设置，已存在时放弃，已是 <paramref name="pAddSingleStatus"/> 状态再调用则更新 <paramref name="pAddSingleStatus"/> 状态的描述文字
    ''' </summary>
    ''' <param name="pAddSingleStatus"></param>
    ''' <param name="pStatusString">描述文字，为空时根据设定好的默认值, 如之前已存在则更新，不存在则加入</param>
    ''' <returns></returns>
    Public Function addSingleStatus(ByVal pAddSingleStatus As EMDataStatus,
                                    Optional ByVal pStatusString As String = Nothing) As SuccessFailResult

        If disposedValue Then

            Return SuccessFailResult.mDoNothingResult

        Else

            _OldStatus = mValueStatus

            Dim wFields As FieldInfo()
            Dim wFundamental As EMDataStatus
            Dim wCountForSingle As Integer = 0

            wFields = GetType(EMDataStatus).GetFields

            For Each wField In wFields

                If wField.FieldType Is GetType(EMDataStatus) Then

                    wFundamental = wField.GetValue(GetType(EMDataStatus))

                    '非同一个状态
                    If (wFundamental And pAddSingleStatus) > 0 Then

                        ' Counts the enum members that overlap the argument. More than one means a
                        ' composite value, which is rejected before any change is made.
                        wCountForSingle += 1

                        If wCountForSingle > 1 Then
                            Return SuccessFailResult.createFailResult("addSingleStatus方法，只支持单一枚举，不支持复合枚举值")
                        End If

                    End If

                End If

            Next

            Dim wResult As SuccessFailResult = addSingleStatusSecond(pAddSingleStatus,
                                                                     pStatusString)

            If wResult.mResult = EMSuccessFail.Success Then

                ' addSingleStatusSecond reports success only when the flags changed, so a
                ' text-only update raises no event.
                Call onStatusChanged(False)


            End If

            Return wResult.getSelf

        End If


    End Function

    Protected Function addSingleStatusSecond(ByVal pAddSingleStatus As EMDataStatus,
                                             Optional ByVal pStatusString As String = Nothing) As SuccessFailResult

        Dim wOldStatus As EMDataStatus = mValueStatus

        ' When the flag is already present, its text is replaced only by a non-empty string that
        ' differs case-insensitively. The result is do-nothing either way, so callers cannot tell
        ' that the text changed.
        If containStatus(pAddSingleStatus) Then

            If Not String.IsNullOrEmpty(pStatusString) AndAlso
                String.Compare(getSingleStatusString(pAddSingleStatus), pStatusString, True) <> 0 Then

                addSingleStatusThird(pAddSingleStatus,
                                     pStatusString)

            End If

            Return SuccessFailResult.mDoNothing

        Else

            ' Every branch below runs while holding the lock; the nested locks in the helpers
            ' succeed because Monitor is reentrant. On timeout nothing changes.
            If Monitor.TryEnter(mLock, 3000) Then

                Try

                    Select Case pAddSingleStatus

                        ' WaitMeter clears the noneffective flags and Normal.
                        Case EMDataStatus.WaitMeter

                            Call removeStatusSecond(noneffectiveStatusSum Or EMDataStatus.Normal)

                            addSingleStatusThird(pAddSingleStatus,
                                                 pStatusString)

                        ' ErrorSetting also clears Manual, so an invalid value setting ends a
                        ' manual value.
                        Case EMDataStatus.ErrorSetting

                            Call removeStatusSecond(noneffectiveStatusSum Or EMDataStatus.Normal Or EMDataStatus.Manual)


                            addSingleStatusThird(pAddSingleStatus,
                                                 pStatusString)

                        Case EMDataStatus.AutoNormalRangeValue

                            Call removeStatusSecond(noneffectiveStatusSum Or EMDataStatus.Normal)

                            addSingleStatusThird(pAddSingleStatus,
                                                 pStatusString)

                        ' The max-side alarms clear the min-side alarms, and the min-side cases
                        ' below do the reverse, so a value is never flagged as both too high and
                        ' too low.
                        Case EMDataStatus.SafeMaxAlarm

                            Call removeStatusSecond(noneffectiveStatusSum Or EMDataStatus.Normal Or EMDataStatus.SafeMinAlarm Or EMDataStatus.MinAlarm)


                            addSingleStatusThird(pAddSingleStatus,
                                                 pStatusString)

                        Case EMDataStatus.MaxAlarm

                            Call removeStatusSecond(noneffectiveStatusSum Or EMDataStatus.Normal Or EMDataStatus.SafeMinAlarm Or EMDataStatus.MinAlarm)


                            addSingleStatusThird(pAddSingleStatus,
                                                 pStatusString)

                        Case EMDataStatus.SafeMinAlarm

                            Call removeStatusSecond(noneffectiveStatusSum Or EMDataStatus.Normal Or EMDataStatus.SafeMaxAlarm Or EMDataStatus.MaxAlarm)

                            addSingleStatusThird(pAddSingleStatus,
                                                 pStatusString)

                        Case EMDataStatus.MinAlarm

                            Call removeStatusSecond(noneffectiveStatusSum Or EMDataStatus.Normal Or EMDataStatus.SafeMaxAlarm Or EMDataStatus.MaxAlarm)


                            addSingleStatusThird(pAddSingleStatus,
                                                 pStatusString)

                        ' Outtime only displaces Normal; every other flag is kept.
                        Case EMDataStatus.Outtime

                            Call removeStatusSecond(EMDataStatus.Normal)

                            addSingleStatusThird(pAddSingleStatus,
                                                 pStatusString)

                        ' NullValue, Normal, Disable and NotReady replace the whole status set
                        ' through setStatus, discarding every other flag and text, Manual
                        ' included.
                        Case EMDataStatus.NullValue


                            setStatus(EMDataStatus.NullValue,
                                      pStatusString)

                        Case EMDataStatus.Normal


                            setStatus(EMDataStatus.Normal,
                                      pStatusString)

                        Case EMDataStatus.Disable

                            setStatus(EMDataStatus.Disable,
                                      pStatusString)

                        Case EMDataStatus.NotReady

                            setStatus(EMDataStatus.NotReady,
                                      pStatusString)

                        ' Manual clears the noneffective flags, the exception flags, Normal and
                        ' Action. Range alarms, UpdateData and DependOthers stay.
                        Case EMDataStatus.Manual

                            Call removeStatusSecond(noneffectiveStatusSum Or execptionStatusSum Or EMDataStatus.Normal Or EMDataStatus.Action)

                            addSingleStatusThird(pAddSingleStatus,
                                                 pStatusString)

                        ' Fixed clears Outtime, Action and RefreshData as well as the noneffective
                        ' flags and Normal. Manual is kept.
                        Case EMDataStatus.Fixed

                            Call removeStatusSecond(noneffectiveStatusSum Or EMDataStatus.Normal Or EMDataStatus.Outtime Or EMDataStatus.Action Or EMDataStatus.RefreshData)

                            addSingleStatusThird(pAddSingleStatus,
                                                 pStatusString)

                        ' Alarm also clears Manual and Outtime.
                        Case EMDataStatus.Alarm

                            Call removeStatusSecond(noneffectiveStatusSum Or EMDataStatus.Normal Or EMDataStatus.Outtime Or EMDataStatus.Manual)

                            addSingleStatusThird(pAddSingleStatus,
                                                 pStatusString)

                        ' These two are added without removing anything.
                        Case EMDataStatus.UpdateData, EMDataStatus.DependOthers

                            addSingleStatusThird(pAddSingleStatus,
                                                 pStatusString)

                        ' WaitMeting clears the noneffective flags and Manual but keeps Normal.
                        Case EMDataStatus.WaitMeting

                            Call removeStatusSecond(noneffectiveStatusSum Or
                                                  EMDataStatus.Manual)

                            addSingleStatusThird(pAddSingleStatus,
                                                 pStatusString)

                        ' RefreshData also clears Fixed, so a refresh lifts a fixed value.
                        Case EMDataStatus.RefreshData

                            Call removeStatusSecond(noneffectiveStatusSum Or
                                                  EMDataStatus.Normal Or EMDataStatus.Outtime Or EMDataStatus.Fixed Or EMDataStatus.Action)

                            addSingleStatusThird(pAddSingleStatus,
                                                 pStatusString)

                        ' Action clears Fixed and RefreshData but keeps Normal and Manual.
                        Case EMDataStatus.Action

                            Call removeStatusSecond(noneffectiveStatusSum Or
                                                  EMDataStatus.Outtime Or EMDataStatus.Fixed Or EMDataStatus.RefreshData)

                            addSingleStatusThird(pAddSingleStatus,
                                                 pStatusString)

                        Case Else

                            ' Members without a rule are simply added.
                            Call addSingleStatusThird(pAddSingleStatus,
                                                      pStatusString)

                    End Select

                Finally
                    Monitor.Exit(mLock)

                End Try

            Else

                Return SuccessFailResult.mDoNothing

            End If

            ' Success means the flag value changed.
            If wOldStatus = mValueStatus Then

                Return SuccessFailResult.mDoNothing

            Else

                Return SuccessFailResult.mSuccess

            End If

        End If

    End Function

    ''' <summary>
    ''' 用于第二且之后的同一状态不同描述信息的状态
    ''' </summary>
    ''' <param name="pAddSingleStatus"></param>
    ''' <returns></returns>
    Private Function addSingleStatusThird(ByVal pAddSingleStatus As EMDataStatus,
                                          Optional ByVal pStatusString As String = Nothing) As SuccessFailResult


        ' Applies no conflict rules, so callers that use it directly can combine flags that
        ' addSingleStatusSecond would keep apart. An empty text falls back to the enum's default
        ' message.
        If String.IsNullOrEmpty(pStatusString) Then
            pStatusString = DataStatusAssist.getSingleStatusDefaultMessage(pAddSingleStatus)
        End If

        ' H is written directly so no time event fires, and the status time is stamped only when
        ' the flag is newly added.
        If (mValueStatus And pAddSingleStatus) = 0 Then
            mValueStatus = mValueStatus Or pAddSingleStatus
            H = Date.Now
        End If

        ' The flag is already set before the lock attempt. On timeout the flag stays but its text
        ' is not stored.
        If Monitor.TryEnter(mLock, 3000) Then

            Try
                '存在时，更新字符串
                If _StatusInfoList.ContainsKey(pAddSingleStatus) Then

                    ' Uses plain case-sensitive equality, unlike the case-insensitive comparison
                    ' in addSingleStatusSecond.
                    If _StatusInfoList.Item(pAddSingleStatus) = pStatusString Then
                        Return SuccessFailResult.mDoNothing

                    Else
                        _StatusInfoList(pAddSingleStatus) = pStatusString
                        Return SuccessFailResult.mSuccess

                    End If

                Else
                    _StatusInfoList.Add(pAddSingleStatus, pStatusString)
                    Return SuccessFailResult.mSuccess

                End If

            Finally
                Monitor.Exit(mLock)

            End Try

        Else
            Return SuccessFailResult.mDoNothing

        End If

    End Function
    ''' <summary>
    ''' 设置状态及信息，如状态信息已存在则更新，不存在则加入
    ''' </summary>
    ''' <param name="pSetStatus">可以为复合状态</param>
    ''' <param name="pStatusString"></param>
    ''' <returns></returns>
    Private Function setStatusInfoInternal(ByVal pSetStatus As EMDataStatus,
                                          Optional ByVal pStatusString As String = "") As SuccessFailResult


        Dim wFields As FieldInfo() = GetType(EMDataStatus).GetFields
        Dim wFundamental As EMDataStatus
        Dim wNewInfo As Boolean = False
        Dim wUpdatedInfo As Boolean = False


        '复合状态，所有枚举需令全加入
        For Each wField In wFields

            If wField.FieldType Is GetType(EMDataStatus) Then

                wFundamental = wField.GetValue(GetType(EMDataStatus))

                ' Every member overlapping pSetStatus receives the same text. For example, Fixed
                ' Or Manual stores pStatusString under both keys.
                If (wFundamental And pSetStatus) > 0 Then

                    ' The lock is taken per member, so other threads can interleave between
                    ' members.
                    SyncLock mLock

                        If _StatusInfoList.ContainsKey(wFundamental) Then

                            Dim wLastInfo As String = _StatusInfoList(wFundamental)

                            ' An empty text means the member's default message from
                            ' DataStatusAssist.
                            If String.IsNullOrEmpty(pStatusString) Then
                                _StatusInfoList(wFundamental) = DataStatusAssist.getSingleStatusDefaultMessage(wFundamental)
                            Else
                                _StatusInfoList(wFundamental) = pStatusString
                            End If

                            ' A text that differs only in case does not count as an update.
                            If String.Compare(wLastInfo,
                                               _StatusInfoList(wFundamental),
                                               True) = 0 Then
                                Continue For
                            Else
                                wUpdatedInfo = True
                            End If


                        Else

                            If String.IsNullOrEmpty(pStatusString) Then
                                _StatusInfoList.Add(wFundamental, DataStatusAssist.getSingleStatusDefaultMessage(wFundamental))
                            Else
                                _StatusInfoList.Add(wFundamental, pStatusString)
                            End If

                            wNewInfo = True

                        End If

                    End SyncLock

                End If

            End If

        Next


        If wNewInfo OrElse
            wUpdatedInfo Then

            Return SuccessFailResult.mSuccessResult

        Else
            Return SuccessFailResult.mDoNothingResult

        End If

    End Function

    Public Function copyStatus(ByVal pSourceStatus As DataStatusManage) As SuccessFailResult

        If disposedValue Then

            Return SuccessFailResult.mDoNothing

        ElseIf pSourceStatus Is Nothing Then

            Return SuccessFailResult.mDoNothing

        Else

            _OldStatus = mValueStatus

            mValueStatus = pSourceStatus.mValueStatus
            ' Times are assigned through the properties, so both time events fire.
            mStatusTime = pSourceStatus.mStatusTime
            mValueTime = pSourceStatus.mValueTime

            SyncLock mLock

                _StatusInfoList.Clear()
                ' Copies the source texts into a new dictionary. Reading mStatusInfoList on the
                ' source also creates its dictionary if it is missing.
                _StatusInfoList = New Dictionary(Of EMDataStatus, String)(pSourceStatus.mStatusInfoList)


            End SyncLock

            ' Only a change in flags counts; copied texts alone give a do-nothing result.
            If _OldStatus = mValueStatus Then

                Return SuccessFailResult.mDoNothing

            Else

                '不是新加入的
                onStatusChanged(True)
                Return SuccessFailResult.mSuccess

            End If

        End If

    End Function

    Public Function copyStatusExceptManual(ByVal pSourceStatus As DataStatusManage) As SuccessFailResult

        ' A manual value keeps its own statuses and ignores the source.
        If isManualStatus() Then
            Return SuccessFailResult.mDoNothing

        End If

        Return copyStatus(pSourceStatus)

    End Function

    Public Function removeStatus(ByVal pClearStatus As EMDataStatus,
                                 Optional ByVal pNotRaiseEvent As Boolean = False) As SuccessFailResult

        If mDisposed Then

            Return SuccessFailResult.mDoNothingResult

        Else

            _OldStatus = mValueStatus

            ' The helper's result is ignored; a change is detected by comparing the flags with the
            ' snapshot.
            removeStatusSecond(pClearStatus)

            If _OldStatus = mValueStatus Then

                Return SuccessFailResult.mDoNothingResult

            Else

                If Not pNotRaiseEvent Then

                    Call raiseEventStatusChanged()

                End If

                Return SuccessFailResult.mSuccessResult

            End If

        End If

    End Function
    Private Function removeStatusSecond(ByVal pClearStatus As EMDataStatus) As SuccessFailResult

        ' If the lock is not obtained within 3 s, neither the texts nor the flags change.
        If Monitor.TryEnter(mLock, 3000) Then

            Try

                If _StatusInfoList IsNot Nothing Then

                    Dim wFields As FieldInfo()
                    Dim wFundamental As EMDataStatus

                    wFields = GetType(EMDataStatus).GetFields

                    For Each wField In wFields

                        If wField.FieldType Is GetType(EMDataStatus) Then

                            wFundamental = wField.GetValue(GetType(EMDataStatus))

                            If (wFundamental And pClearStatus) > 0 Then

                                If _StatusInfoList.ContainsKey(wFundamental) Then
                                    _StatusInfoList.Remove(wFundamental)
                                End If

                            End If

                        End If

                    Next


                End If

            Finally
                Monitor.Exit(mLock)

            End Try

        Else
            Return SuccessFailResult.mDoNothing

        End If


        Dim wOldStatus = mValueStatus
        ' Example: Manual Or MinAlarm cleared with the range-alarm sum leaves Manual.
        mValueStatus = mValueStatus And (Not pClearStatus)
        ' The status time is stamped even when no bit was cleared.
        H = Date.Now


        If wOldStatus = mValueStatus Then

            Return SuccessFailResult.mDoNothing

        Else
            Return SuccessFailResult.mSuccess

        End If

    End Function

    ''' <summary>
    ''' 清空所有状态
    ''' </summary>
    Public Function removeAllStatus(Optional ByVal pNotRaiseEvent As Boolean = False) As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothing
        Else

            _OldStatus = mValueStatus

            ' Zero flags, with all texts dropped below.
            mValueStatus = 0

            SyncLock mLock

                If _StatusInfoList IsNot Nothing Then
                    _StatusInfoList.Clear()
                End If

            End SyncLock

            If _OldStatus = mValueStatus Then
                Return SuccessFailResult.mDoNothing
            Else

                If Not pNotRaiseEvent Then

                    Call raiseEventStatusChanged()

                End If

                Return SuccessFailResult.mSuccess
            End If

        End If


    End Function

    Public Function removeNoneffectiveStatus(ByVal resetInfo As String,
                                             Optional ByVal pNotRaiseEvent As Boolean = False) As SuccessFailResult

        If Monitor.TryEnter(mLock, 3000) Then

            Try

                Dim wResult As SuccessFailResult = removeNoneffectiveStatus(pNotRaiseEvent)

                ' Unlike removeUnnormalStatus(resetInfo), the Normal text is added even when
                ' nothing was removed; only a Not_Success result skips it.
                If wResult.mResult <> EMSuccessFail.Not_Success Then
                    Call addSingleStatusThird(EMDataStatus.Normal, resetInfo)
                End If

                Return wResult.getSelf

            Finally
                Monitor.Exit(mLock)

            End Try
        Else
            Return SuccessFailResult.mDoNothingResult

        End If

    End Function

    Public Function removeNoneffectiveStatusWhenHaveValue(ByVal resetInfo As String, Optional ByVal pNotRaiseEvent As Boolean = False) As SuccessFailResult

        If isNullValue() Then

            ' With a null value the flags are left alone. The result reports whether the flags
            ' moved since the last snapshot, and the snapshot is then refreshed.
            If _OldStatus = mValueStatus Then
                Return SuccessFailResult.mDoNothingResult

            Else
                _OldStatus = mValueStatus
                Return SuccessFailResult.mSuccessResult

            End If

        Else

            Return removeNoneffectiveStatus(resetInfo, pNotRaiseEvent)

        End If

    End Function

    ''' <summary>
    ''' 清除无效状态
    ''' </summary>
    ''' <returns></returns>
    Public Function removeNoneffectiveStatus(Optional ByVal pNotRaiseEvent As Boolean = False) As SuccessFailResult

        If mDisposed Then

            Return SuccessFailResult.mDoNothingResult

        Else

            _OldStatus = mValueStatus

            Dim wResult As SuccessFailResult = SuccessFailResult.mDoNothingResult

            If System.Threading.Monitor.TryEnter(mLock, 3000) Then
                Try

                    ' Manual, range alarms and exception flags are not in this sum, so they
                    ' survive.
                    wResult = removeStatusSecond(noneffectiveStatusSum)

                Finally
                    System.Threading.Monitor.Exit(mLock)

                End Try

                If wResult.mResult = EMSuccessFail.Success AndAlso
                    Not pNotRaiseEvent Then

                    Call raiseEventStatusChanged()

                End If

                Return wResult

            Else
                Return SuccessFailResult.mDoNothingResult

            End If

        End If

    End Function

    ''' <summary>
    ''' 是否包含指定的状态
    ''' </summary>
    ''' <param name="pStatus"></param>
    ''' <returns></returns>
    Public Function containStatus(ByVal pStatus As EMDataStatus) As Boolean

        ' True if any bit of the argument is set. Use containCombinationStatus to require all of
        ' them.
        Return CInt(mValueStatus And pStatus) > 0

    End Function

    Public Function containCombinationStatus(ByVal pStatus As EMDataStatus) As Boolean

        Dim wCombiniation As Integer = pStatus
        Dim wCurrent As Integer = mValueStatus

        ' Walks all 32 bits and requires every bit set in pStatus to be set in the current flags.
        ' Example: pStatus 5 (bits 0 and 2) with current 7 gives True; with current 4, bit 0 is
        ' missing and the result is False. A pStatus of 0 gives True.
        For wIndex As Integer = 0 To 31

            Dim wCombiniation0 = wCombiniation And 1
            Dim wCurrent0 = wCurrent And 1

            If wCombiniation0 > 0 AndAlso
                wCombiniation0 <> wCurrent0 Then

                Return False
            End If

            wCombiniation = wCombiniation >> 1
            wCurrent = wCurrent >> 1

        Next

        Return True

    End Function

    Protected ReadOnly Property mustClearStatusSum As EMDataStatus
        Get
            ' DependOthers combined with Manual.
            Return EMDataStatus.DependOthers Or EMDataStatus.Manual
        End Get
    End Property

    Protected ReadOnly Property canImpactStatusSum As EMDataStatus
        Get
            ' impactStatus clears these flags before reading the sources, and impactStatusSecond
            ' looks for them in each source.
            Return noneffectiveStatusSum Or
                        EMDataStatus.Fixed Or
                        EMDataStatus.ErrorSetting Or
                        EMDataStatus.WaitMeting Or
                        EMDataStatus.WaitMeter
        End Get
    End Property

    ''' <summary>
    ''' 排除这些状态后不能继承
    ''' </summary>
    ''' <returns></returns>
    Protected ReadOnly Property execptionStatusSum As EMDataStatus
        Get
            ' Inherited under ist_execption and cleared when Manual is added.
            Return EMDataStatus.Fixed Or
                        EMDataStatus.Outtime Or
                        EMDataStatus.ErrorSetting Or
                        EMDataStatus.WaitMeter Or
                        EMDataStatus.RefreshData

        End Get
    End Property

    Protected ReadOnly Property canInheritStatusSum As EMDataStatus
        Get
            ' Only the noneffective flags are cleared when inheritStatus runs without clearing
            ' everything.
            Return noneffectiveStatusSum
        End Get
    End Property

    Protected ReadOnly Property alarmStatusSum As EMDataStatus
        Get
            ' The range alarms plus AutoNormalRangeValue; rangeAlarmStatusSum instead includes
            ' WaitMeter.
            Return EMDataStatus.MaxAlarm Or
                        EMDataStatus.MinAlarm Or
                        EMDataStatus.SafeMaxAlarm Or
                        EMDataStatus.SafeMinAlarm Or
                        EMDataStatus.AutoNormalRangeValue
        End Get
    End Property

    Public Function inheritAll(ByRef pOldValue As System.Nullable(Of Decimal),
                               pStatusManager As DataStatusManage) As SuccessFailResult

        If pStatusManager Is Nothing Then

            Return SuccessFailResult.createFail("继承目标对像不能为空")

        Else

            ' The value is copied first through innerSetValue, which parses it, backs up the old
            ' one, range-checks and writes pOldValue.
            If innerSetValue(pOldValue, pStatusManager.mValue).mResult = EMSuccessFail.Success Then
                Call raiseEventsValueChanged()
            End If

            Try
                ' copyTo then overwrites flags, texts, times, backup and value with the source's,
                ' replacing the backup taken above. Any exception becomes an exception-failure
                ' result.
                pStatusManager.copyTo(Me)

                Return SuccessFailResult.mSuccess

            Catch ex As Exception

                Return SuccessFailResult.createExceptionFail(ex.Message, ex)

            End Try

        End If

    End Function


    Public Function inherit(ByRef pOldValue As System.Nullable(Of Decimal),
                            pStatusManager As DataStatusManage) As SuccessFailResult

        ' pStatusManager must not be Nothing, because its mValue is read before any check. All
        ' flags are then cleared, and every inheritable group is taken from the source.
        If innerSetValue(pOldValue, pStatusManager.mValue).mResult = EMSuccessFail.Success Then
            Call raiseEventsValueChanged()
        End If

        Return inheritStatus(True, pStatusManager)

    End Function

    Public Function inherit(ByRef pOldValue As Decimal,
                            pStatusManager As DataStatusManage) As SuccessFailResult

        If innerSetValue(pOldValue, pStatusManager.mValue).mResult = EMSuccessFail.Success Then
            Call raiseEventsValueChanged()
        End If


        Return inheritStatus(True, pStatusManager)

    End Function


    ''' <summary>
    ''' 顺序继承所有状态<br/>
    ''' 状态加入时并不会发生事件，所遇事件需要在方法后调用 <see cref="DataStatusManage.raiseEventStatusChanged"/>
    ''' </summary>
    ''' <param name="pSourceStatusArray"></param>
    ''' <returns></returns>
    Public Function inheritStatus(ParamArray pSourceStatusArray() As DataStatusManage) As SuccessFailResult

        ' Clears all flags first and inherits every inheritable group.
        Return inheritStatus(True,
                             pSourceStatusArray)

    End Function

    Public Function inheritStatusExceptManual(ParamArray pSourceStatusArray() As DataStatusManage) As SuccessFailResult

        ' A manual value keeps its statuses and its value untouched.
        If isManualStatus() Then
            Return SuccessFailResult.mDoNothing

        End If

        Return inheritStatus(True,
                             pSourceStatusArray)

    End Function

    ''' <summary>
    ''' 继承所有状态
    ''' </summary>
    ''' <param name="pSourceStatusArray"></param>
    ''' <param name="pClearAllBefore">继承前是否先清空所有状态，如是，则保留手工状态</param>
    ''' <returns></returns>
    Public Function inheritStatus(ByVal pClearAllBefore As Boolean,
                                  ParamArray pSourceStatusArray() As DataStatusManage) As SuccessFailResult

        Return inheritStatus(pClearAllBefore,
                             EMInheritStatusType.ist_allCanInherit,
                             pSourceStatusArray)

    End Function

    Public Function inheritStatusExceptManual(ByVal pClearAllBefore As Boolean,
                                  ParamArray pSourceStatusArray() As DataStatusManage) As SuccessFailResult


        If isManualStatus() Then
            Return SuccessFailResult.mDoNothing

        End If

        Return inheritStatus(pClearAllBefore,
                             EMInheritStatusType.ist_allCanInherit,
                             pSourceStatusArray)

    End Function
    ''' <summary>
    ''' 继承指定状态<br/>
    ''' 状态加入时并不会发生事件，所遇事件需要在方法后调用 <see cref="DataStatusManage.raiseEventStatusChanged"/>
    ''' </summary>
    ''' <param name="pInhertType"></param>
    ''' <param name="pSourceStatusArray"></param>
    ''' <returns></returns>
    Public Function inheritStatus(ByVal pInhertType As EMInheritStatusType,
                                  ParamArray pSourceStatusArray() As DataStatusManage) As SuccessFailResult

        ' This form does not clear everything; only the noneffective flags are removed first.
        Return inheritStatus(False,
                             pInhertType,
                             pSourceStatusArray)

    End Function

    Public Function inheritStatusExceptManual(ByVal pInhertType As EMInheritStatusType,
                                              ParamArray pSourceStatusArray() As DataStatusManage) As SuccessFailResult
        If isManualStatus() Then
            Return SuccessFailResult.mDoNothing

        End If

        Return inheritStatus(False,
                             pInhertType,
                             pSourceStatusArray)

    End Function

    Public Function inheritStatusExceptManual(ByVal pClearAllBefore As Boolean,
                                              ByVal pInhertType As EMInheritStatusType,
                                              ParamArray pSourceStatusArray() As DataStatusManage) As SuccessFailResult
        If isManualStatus() Then
            Return SuccessFailResult.mDoNothing

        End If

        Return inheritStatus(pClearAllBefore,
                             pInhertType,
                             pSourceStatusArray)

    End Function

    ''' <summary>
    ''' 继承指定状态<br/>
    ''' 状态加入时并不会发生事件，所遇事件需要在方法后调用 <see cref="DataStatusManage.raiseEventStatusChanged"/>
    ''' </summary>
    ''' <param name="pSourceStatusArray"></param>
    ''' <param name="pClearAllBefore">继承前是否先清空所有状态，如是，则保留手工状态</param>
    Public Function inheritStatus(ByVal pClearAllBefore As Boolean,
                                  ByVal pInhertType As EMInheritStatusType,
                                  ParamArray pSourceStatusArray() As DataStatusManage) As SuccessFailResult

        If mDisposed Then

            Return SuccessFailResult.mDoNothing

        Else

            '第一次继承可用此, 清除无效状态时将会抛出的情况
            Dim wCurrentStatusInfo = getStatusString()

            ' The snapshot is taken before clearing, so clearing followed by re-inheriting the
            ' same flags reports no change.
            _OldStatus = mValueStatus

            If pClearAllBefore Then
                ' removeAllStatus clears every flag, Manual included, without an event.
                removeAllStatus(True)
            Else
                ' Otherwise only the noneffective flags are cleared, leaving earlier exception and
                ' alarm flags in place.
                removeStatusSecond(canInheritStatusSum)
            End If

            Dim wInhertStatus As EMDataStatus

            ' Example: ist_noneffective Or ist_alert selects the noneffective sum Or the alarm
            ' sum, while ist_allCanInherit alone selects all three groups.
            If (pInhertType And EMInheritStatusType.ist_noneffective) > 0 OrElse
                (pInhertType And EMInheritStatusType.ist_allCanInherit) > 0 Then

                wInhertStatus = wInhertStatus Or noneffectiveStatusSum

            End If

            If (pInhertType And EMInheritStatusType.ist_execption) > 0 OrElse
                (pInhertType And EMInheritStatusType.ist_allCanInherit) > 0 Then

                wInhertStatus = wInhertStatus Or execptionStatusSum

            End If

            If (pInhertType And EMInheritStatusType.ist_alert) > 0 OrElse
                (pInhertType And EMInheritStatusType.ist_allCanInherit) > 0 Then

                wInhertStatus = wInhertStatus Or alarmStatusSum

            End If


            ' The removal above has already happened at this point, so an empty or missing source
            ' list still clears statuses, and a change is reported with an event.
            If pSourceStatusArray Is Nothing OrElse
                pSourceStatusArray.Length <= 0 Then

                If _OldStatus = mValueStatus Then Return SuccessFailResult.mDoNothing
                Call raiseEventStatusChanged()
                Return SuccessFailResult.mSuccess

            Else

                ' Sources are applied in order. addSingleStatusThird applies no conflict rules, so
                ' the result is the union of the selected flags, and a later source's text wins
                ' for a shared flag.
                For Each wSource As DataStatusManage In pSourceStatusArray

                    If wSource IsNot Nothing Then

                        Dim wResult = inheritStatusSecond(wSource,
                                                          wInhertStatus)

                        ' Stops at the first Not_Success result without an event; flags taken from
                        ' earlier sources stay.
                        If wResult.mResult = EMSuccessFail.Not_Success Then
                            Return wResult

                        End If

                    End If

                Next

                ' One event covers the whole inheritance.
                If _OldStatus = mValueStatus Then

                    Return SuccessFailResult.mDoNothing

                Else

                    Call raiseEventStatusChanged()

                    Return SuccessFailResult.mSuccess

                End If


            End If

        End If


    End Function
    ''' <summary>
    ''' 继承指定的状态，pInheritStaus可为组合
    ''' </summary>
    ''' <param name="pSourceDSM"></param>
    ''' <param name="pInheritStatus"></param>
    ''' <returns></returns>
    Private Function inheritStatusSecond(ByVal pSourceDSM As DataStatusManage,
                                         ByVal pInheritStatus As EMDataStatus) As SuccessFailResult

        ' Returns early when the source has none of the selected flags.
        If (pSourceDSM.mValueStatus And pInheritStatus) = 0 Then
            Return SuccessFailResult.mDoNothingResult

        Else
            Dim wFields As FieldInfo()
            Dim wFundametal As EMDataStatus
            Dim wOneStatusInfo As String = Nothing

            wFields = GetType(EMDataStatus).GetFields

            For Each wField In wFields

                If wField.FieldType Is GetType(EMDataStatus) Then

                    wFundametal = wField.GetValue(GetType(EMDataStatus))

                    '此状态被包含
                    If (wFundametal And pInheritStatus) > 0 AndAlso
                        pSourceDSM.containStatus(wFundametal) Then

                        ' The text is re-prefixed with the source's caption; for example, source
                        ' caption "Pump" with text "Tank:Low" gives "Pump:Low".
                        wOneStatusInfo = pSourceDSM.getSingleStatusStringWithCaption(wFundametal)

                        ' Added directly, with no conflict rules and no event.
                        addSingleStatusThird(wFundametal,
                                             wOneStatusInfo)

                    End If

                End If

            Next

            Return SuccessFailResult.mSuccessResult

        End If

    End Function

    Public Function impactStatus(ParamArray pSourceStatusArray() As DataStatusManage) As SuccessFailResult

        ' Clears all flags before applying the sources.
        Return impactStatus(True,
                            pSourceStatusArray)

    End Function

    ''' <summary>
    ''' 将信息中有些信息覆盖到当前DataStatusManage
    ''' </summary>
    ''' <param name="pSourceStatusArray"></param>
    ''' <returns></returns>
    Public Function impactStatus(ByVal pClearBefore As Boolean,
                                 ParamArray pSourceStatusArray() As DataStatusManage) As SuccessFailResult

        If mDisposed Then

            Return SuccessFailResult.mDoNothingResult

        Else

            '变动前的状态信息
            Dim wCurrentStatusInfo = getStatusString()

            _OldStatus = mValueStatus

            If pClearBefore Then
                ' With pClearBefore, every flag goes, Manual included; otherwise only the impact
                ' flags are cleared.
                removeAllStatus(True)
            Else
                removeStatusSecond(canImpactStatusSum)
            End If


            If pSourceStatusArray Is Nothing OrElse
                pSourceStatusArray.Length <= 0 Then

                ' With no sources this returns do-nothing without an event, even if the clearing
                ' above changed the flags; inheritStatus reports such a change instead.
                Return SuccessFailResult.mDoNothingResult

            Else

                For Each wSource As DataStatusManage In pSourceStatusArray

                    If wSource Is Nothing Then Continue For

                    ' Every source is read with the same impact mask.
                    Dim wResult = impactStatusSecond(wSource,
                                                     canImpactStatusSum)

                    If wResult.mResult = EMSuccessFail.Not_Success Then
                        Return wResult

                    End If

                Next

                If _OldStatus = mValueStatus Then

                    Return SuccessFailResult.mDoNothingResult

                Else

                    Call raiseEventStatusChanged()

                    Return SuccessFailResult.mSuccessResult

                End If


            End If

        End If

    End Function
    ''' <summary>
    ''' 影响指定的状态，pInheritStaus可为组合
    ''' </summary>
    ''' <param name="pSourceDSM"></param>
    ''' <param name="pImpactStatus"></param>
    ''' <returns></returns>
    Private Function impactStatusSecond(ByVal pSourceDSM As DataStatusManage,
                                        ByVal pImpactStatus As EMDataStatus) As SuccessFailResult

        ' The source flags are not copied. Their captioned texts are joined and stored as a single
        ' DependOthers entry.
        If (pSourceDSM.mValueStatus And pImpactStatus) = 0 Then
            Return SuccessFailResult.mDoNothingResult

        Else
            Dim wFields As FieldInfo()
            Dim wFundametal As EMDataStatus
            Dim wOneStatusInfo As String = Nothing
            Dim wInfoSB As New Text.StringBuilder
            Dim wFirst = True


            wFields = GetType(EMDataStatus).GetFields


            For Each wField In wFields

                If wField.FieldType Is GetType(EMDataStatus) Then

                    wFundametal = wField.GetValue(GetType(EMDataStatus))

                    '此状态被包含
                    If (wFundametal And pImpactStatus) > 0 AndAlso
                        pSourceDSM.containStatus(wFundametal) Then

                        ' Example: source caption "Pump" holding Disable with text "Off" and Fixed
                        ' with text "Locked" gives "Pump:Off,Pump:Locked", in enum declaration
                        ' order.
                        wOneStatusInfo = pSourceDSM.getSingleStatusStringWithCaption(wFundametal)
                        If wFirst Then
                            wInfoSB.Append(wOneStatusInfo)
                            wFirst = False
                        Else
                            wInfoSB.Append(",").Append(wOneStatusInfo)
                        End If


                    End If

                End If

            Next

            If wInfoSB.Length > 0 Then
                ' Each source overwrites the DependOthers text, so with several impacting sources
                ' the last one's text remains.
                Return addSingleStatusThird(EMDataStatus.DependOthers, wInfoSB.ToString)
            Else
                ' Removed without an event when no member matched.
                Return removeStatus(EMDataStatus.DependOthers, True)
            End If

        End If

    End Function


    Public Function setNormalValue(ByRef pOldValue As System.Nullable(Of Decimal),
                                   ByVal pNewValue As Decimal) As SuccessFailResult

        Return setNormalValue(pOldValue, pNewValue, "")

    End Function

    Public Function setNormalValue(ByRef pOldValue As System.Nullable(Of Decimal),
                                   ByVal pNewValue As Decimal,
                                   ByVal pNormalMsg As String) As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult
        End If

        ' Replaces every flag, Manual included, with Normal before the value is stored.
        Call setStatus(EMDataStatus.Normal, pNormalMsg)

        Dim wResult As SuccessFailResult = innerSetValue(pOldValue,
                                                         pNewValue)

        If wResult.mResult = EMSuccessFail.Success Then
            Call raiseEventsValueChanged()
        End If

        Return wResult.getSelf

    End Function

    ''' <summary>
    ''' 设置当前值并更新数值时间
    ''' </summary>
    ''' <param name="pNewValue"></param>
    Protected Sub pushValue(ByVal pNewValue As System.Nullable(Of Decimal))

        ' No backup and no range check. The time setter raises eValueTimeChanged.
        mValue = pNewValue
        mValueTime = Date.Now

    End Sub

    Public Function setValueOnly(ByRef pOldValue As System.Nullable(Of Double),
                                 ByVal pNewValue As System.Nullable(Of Double)) As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult

        Else
            ' A missing value is treated as 0, so this path never stores null; Nothing stores 0
            ' and writes 0 to pOldValue.
            If Not pNewValue.HasValue Then
                pNewValue = 0
            End If

            ' Only a numeric check runs here, so Fixed or Manual do not block this path, and the
            ' flags are left as they are.
            Dim wResult As SuccessFailResult = checkValue(pNewValue)

            If wResult.mResult <> EMSuccessFail.Success Then

                Return wResult.getSelf

            Else
                wResult = Nothing


                ' innerSetValue writes the converted Double back to pOldValue and pushes the
                ' Decimal.
                Dim wResult2 As SuccessFailResult = innerSetValue(pOldValue,
                                                                  pNewValue)

                If wResult2.mResult = EMSuccessFail.Success Then
                    Call raiseEventsValueChanged()
                End If

                Return wResult2.getSelf

            End If

        End If

    End Function

    Public Function setValueOnly(ByRef pOldValue As System.Nullable(Of Decimal),
                                 ByVal pNewValue As System.Nullable(Of Decimal)) As Object

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult

        Else
            If Not pNewValue.HasValue Then
                ' Same as the Double overload: a missing value becomes 0 before the check.
                pNewValue = 0.0D
            End If

            Dim wResult As SuccessFailResult = checkValue(pNewValue)

            If wResult.mResult <> EMSuccessFail.Success Then

                Return wResult.getSelf

            Else
                wResult = Nothing


                Dim wResult2 As SuccessFailResult = innerSetValue(pOldValue,
                                                                  pNewValue)

                If wResult2.mResult = EMSuccessFail.Success Then
                    Call raiseEventsValueChanged()
                End If

                Return wResult2.getSelf

            End If

        End If

    End Function

    Public Sub setValueTime(ByVal pDateTime As System.Nullable(Of Date))

        ' The overtime check measures elapsed time from this value, so moving it shifts when
        ' Outtime appears.
        mValueTime = pDateTime

    End Sub

    Public Sub setValueTimeNow()

        mValueTime = Date.Now

    End Sub

    Public Function setActiveAndValue(ByRef pOldValue As System.Nullable(Of Double),
                                      ByVal pNewValue As Object) As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult

        Else
            ' Noneffective flags are removed without events; onStatusChanged then raises one
            ' unchecked event if anything was removed.
            Dim wNoneffectiveResult As SuccessFailResult = removeNoneffectiveStatus(True)

            If wNoneffectiveResult.mResult = EMSuccessFail.Success Then
                Call onStatusChanged(False)
            End If

            Dim wResult As SuccessFailResult = innerSetValue(pOldValue,
                                                             pNewValue)

            If wResult.mResult = EMSuccessFail.Success Then
                Call raiseEventsValueChanged()
            End If

            Return wResult.getSelf

        End If

    End Function

    Public Function setNullValue(ByRef pOldValue As System.Nullable(Of Decimal)) As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult

        Else
            ' Replaces every flag with NullValue using its default text.
            setStatus(EMDataStatus.NullValue, "")

            ' The caller's field is cleared before the push, which backs up the current value.
            pOldValue = Nothing

            Dim wResult = pushInnerValueAndBackValueAndCheckRange(Nothing)

            If wResult.mResult = EMSuccessFail.Success Then
                Call raiseEventsValueChanged()
            End If

            Return wResult
        End If

    End Function

    Public Function activeAndSetValue(ByRef pOldValue As System.Nullable(Of Decimal),
                                      ByVal pNewValue As Object) As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult

        Else
            ' Here the removal raises its own event, and onStatusChanged(False) below raises
            ' another unchecked one.
            Dim wNoneffectiveResult As SuccessFailResult = removeNoneffectiveStatus(False)

            If wNoneffectiveResult.mResult = EMSuccessFail.Success Then
                Call onStatusChanged(False)
            End If

            Dim wResult As SuccessFailResult = innerSetValue(pOldValue,
                                                             pNewValue)

            If wResult.mResult = EMSuccessFail.Success Then
                Call raiseEventsValueChanged()
            End If

            Return wResult.getSelf

        End If

    End Function

    <Obsolete("不再使用")>
    Private Function vagueEqualValue(ByVal p1 As Decimal,
                                     ByVal p2 As Decimal) As Boolean

        ' Rounds both values to 8 decimal places before comparing; for example 1.000000004 and
        ' 1.000000003 both round to 1.00000000 and count as equal.
        Dim wd1 As Decimal = Math.Round(p1, 8)
        Dim wd2 As Decimal = Math.Round(p2, 8)
        Return Decimal.Equals(wd1, wd2)

    End Function


    Public Sub tryResetBackValue(ByRef pValueToRef As System.Nullable(Of Decimal))

        ' Restores the backup only when its time is set, it is less than _BackValueKeepMinute old,
        ' and VB's IsNumeric accepts it.
        If mBackValueTime IsNot Nothing Then

            Dim wSpan As TimeSpan = Date.Now.Subtract(mBackValueTime.Value)

            If wSpan.TotalMinutes < _BackValueKeepMinute AndAlso
                IsNumeric(mBackValue) Then

                mValue = Convert.ToDecimal(mBackValue)
                ' The value time goes back to the backup's time, the caller's field receives the
                ' restored value, and range checks and the value event follow.
                mValueTime = mBackValueTime
                pValueToRef = mDecValue
                Call checkRangeAndOverTime(Me, EventArgs.Empty)
                Call raiseEventsValueChanged()

            End If

        End If

    End Sub


    ''' <summary>
    ''' 内部方法, 设置数值
    ''' </summary>
    ''' <param name="pNewValue"></param>
    Protected Function innerSetValue(ByRef pValueField As System.Nullable(Of Decimal),
                                     ByVal pNewValue As Object) As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult

        End If

        ' Nothing clears the caller's field and pushes Nothing, backing up the current value.
        If pNewValue Is Nothing Then
            pValueField = Nothing
            Return pushInnerValueAndBackValueAndCheckRange(Nothing)

        Else

            ' A failed parse returns the converted failure result, leaving both the field and the
            ' stored value untouched.
            With NumericHelper.getDecimalNumericWR(pNewValue,
                                                   False)
                If .mResult <> EMSuccessFail.Success Then

                    Return .toSuccessFailResult()

                Else
                    Dim wValue = .mValue

                    pValueField = wValue

                    Return pushInnerValueAndBackValueAndCheckRange(wValue)

                End If

            End With

        End If

    End Function


    ''' <summary>
    ''' 内部方法, 设置数值
    ''' </summary>
    ''' <param name="pValueField"></param>
    ''' <param name="pNewValue"></param>
    Protected Function innerSetValue(ByRef pValueField As Decimal,
                                     ByVal pNewValue As Object) As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult
        Else

            ' Non-nullable variant; only a successful parse writes the field.
            With NumericHelper.getDecimalNumericWR(pNewValue,
                                                   False)
                If .mResult <> EMSuccessFail.Success Then

                    Return .toSuccessFailResult()

                Else
                    Dim wValue = .mValue

                    pValueField = wValue

                    Return pushInnerValueAndBackValueAndCheckRange(wValue)

                End If

            End With

        End If

    End Function

    Protected Function innerSetValue(ByRef pOldValue As System.Nullable(Of Double),
                                     ByVal pNewValue As Object) As SuccessFailResult

        If mDisposed Then

            Return SuccessFailResult.mDoNothingResult

        Else

            With NumericHelper.getDecimalNumericWR(pNewValue,
                                                   False)
                If .mResult <> EMSuccessFail.Success Then

                    Return .toSuccessFailResult()

                Else

                    Dim wValue = .mValue

                    ' The caller's field receives a Double conversion, while the stored value
                    ' stays Decimal.
                    pOldValue = Convert.ToDouble(wValue)

                    Return pushInnerValueAndBackValueAndCheckRange(wValue)

                End If

            End With

        End If

    End Function

    ''' <summary>
    ''' 将当前值更新到 <see cref="mBackValue"/>，并且将 <see cref="mBackValueTime"/>更新为 <see cref="Date.Now"/>，
    ''' 然后将 <paramref name="pNewValue"/> 设为当前值并检查范围，用于 <see cref="GaugeDataStatus"/>, <see cref="TankMonitor"/>
    ''' </summary>
    ''' <param name="pNewValue"></param>
    ''' <remarks></remarks>
    Protected Function pushInnerValueAndBackValueAndCheckRange(ByVal pNewValue As System.Nullable(Of Decimal)) As SuccessFailResult

        If mValue IsNot Nothing AndAlso
            pNewValue IsNot Nothing Then

            ' The Then branch is empty: differing values fall through to the backup path, while
            ' equal values only refresh the time and skip the backup and range check. Example:
            ' with mValue 5, pushing 5 refreshes the time; pushing 6 backs up 5 and stores 6.
            If mDecValue <> pNewValue Then
            Else

                mValueTime = Date.Now
                Return SuccessFailResult.mSuccessResult

            End If

        End If

        '非人工时将曾经有值的更新给备份值
        If mValue IsNot Nothing Then
            ' A backup is taken only when a value existed. For example, pushing 5, then Nothing,
            ' then 7 leaves the backup at 5, because the third push starts from no value.
            mBackValue = mValue
            mBackValueTime = Date.Now
        End If

        mValue = pNewValue  '改变mValue

        mValueTime = Date.Now '显示等到时间在程序的handler中修改，这样既可准确控制时序， 让其他逻辑先执行，也能避免非gauge调用
        ' Runs on every value change, so range flags always reflect the latest push.
        checkRangeAndOverTime(Me, EventArgs.Empty) '检查范围超限问题
        Return SuccessFailResult.mSuccessResult

    End Function
    Private Overloads Function innerSetPropertyValue(ByVal pDataObject As Object,
                                             ByVal pValueProperty As PropertyInfo,
                                             ByVal pNewValue As System.Nullable(Of Decimal)) As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult

        ElseIf pDataObject Is Nothing OrElse
            pValueProperty Is Nothing Then

            Return SuccessFailResult.mDoNothingResult

        End If

        '取得旧的值属性值
        mValue = pValueProperty.GetValue(pDataObject, Nothing)

        '将新值设置到_DataObject的相应属性中
        PropertyInfoHelper.writePropertyValue(pValueProperty, pDataObject, pNewValue, Nothing)

        ' Example: the property holds 12 and 15 is written, so mValue reads 12 and the push backs
        ' up 12 and stores 15. If the property already held 15, the push sees equal values and
        ' only refreshes the time.
        Return pushInnerValueAndBackValueAndCheckRange(pNewValue)

    End Function

    Private Overloads Function innerSetPropertyValue(ByVal pValueProperty As PropertyInfo,
                                                     ByVal pNewValue As System.Nullable(Of Decimal)) As SuccessFailResult

        ' Uses the bound entity. A missing entity or property gives a failure result here, whereas
        ' the overload above returns do-nothing.
        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult
        ElseIf _DataObject Is Nothing Then
            Return SuccessFailResult.createFailResult("Data object is null")

        ElseIf pValueProperty Is Nothing Then

            Return SuccessFailResult.createFailResult("Value property field is null")

        End If

        '取得旧的值属性值
        mValue = pValueProperty.GetValue(_DataObject, Nothing)

        '将新值设置到_DataObject的相应属性中
        PropertyInfoHelper.writePropertyValue(pValueProperty, _DataObject, pNewValue, Nothing)

        Return pushInnerValueAndBackValueAndCheckRange(pNewValue)

    End Function

    Public Function setActiveAndValue(ByVal pDataObject As Object,
                                      ByVal pValueProperty As PropertyInfo,
                                      ByVal pNewValue As Object) As SuccessFailResult

        If mDisposed Then
            Return SuccessFailResult.mDoNothingResult

        Else
            ' The pre-check result and a delegate that removes the noneffective flags with events
            ' are handed to SuccessFailResult.doFuncListBasic. Only a Not_Success outcome stops
            ' the write.
            Dim wResult As SuccessFailResult = SuccessFailResult.doFuncListBasic(
                checkBeforeReceive(pNewValue),
                 Function() As SuccessFailResult

                     Return removeNoneffectiveStatus(False)

                 End Function)

            If wResult.mResult = EMSuccessFail.Not_Success Then
                Return wResult
            Else

                ' Convert.ToDecimal converts the raw object, and both the entity property and the
                ' internal value receive that Decimal.
                Dim wSuccesFailResult As SuccessFailResult = innerSetPropertyValue(pDataObject,
                                                                                   pValueProperty,
                                                                                   Convert.ToDecimal(pNewValue))

                If wSuccesFailResult.mResult = EMSuccessFail.Success Then
                    Call raiseEventsValueChanged()
                End If

                Return wSuccesFailResult.getSelf

            End If

        End If

    End Function

#End Region


    ''' <summary>
    ''' The members are distinct bits, so they can be combined. In inheritStatus, 1 selects all
    ''' three groups, 2 the noneffective flags, 4 the exception flags and 8 the alarm flags.
    ''' </summary>
    Public Enum EMInheritStatusType
        ist_allCanInherit = 1
        ist_noneffective = 2
        ist_execption = 4
        ist_alert = 8

    End Enum
End Class

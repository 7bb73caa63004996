Imports System.ComponentModel
Imports System.Reflection
Imports System.Text
Imports Lorvinix.Contracts.Share
Imports Lorvinix.ShareModule
Imports Lorvinix.Helper
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.Main
Imports DalnoLix.Contracts.Models
Imports DalnoLix.Contracts.TankMonitor
Imports Newtonsoft.Json

''' <summary>
''' a manager for data status
''' </summary>
<Serializable()>
<JsonObject(MemberSerialization.OptIn)>
Public Class DataStatusManage
    Implements IDataStatusManage, ICloneable, V1.IDataStatusManageV1, IEqualityComparer(Of DataStatusManage), IDisposable


    ''' <summary>
    ''' Guards _StatusInfoList. It is built with recursion support, and the code relies on that:
    ''' setCommonStatusAndMessage calls setStatus while holding the write lock,
    ''' removeNoneffectiveStatus(resetInfo) calls removeStatusSecond and applySingleStatusThird
    ''' under it, and serialize reads property C (which takes the read lock again) while holding the
    ''' read lock.
    ''' </summary>
    Protected mRWLock As RWLockProxy = New RWLockProxy(Threading.LockRecursionPolicy.SupportsRecursion)


    ''' <summary>
    ''' Bit values 1, 2 and 4 (2 ^ 1 and 2 ^ 2 are evaluated as constants), so they can be combined;
    ''' inheritStatusInner tests each bit with And, and ist_allCanInherit turns on both the
    ''' noneffective and the exception group.
    ''' </summary>
    Public Enum EMInheritStatusType As Integer
        ''' <summary>
        ''' Any status can be inherit.
        ''' </summary>
        ist_allCanInherit = 1
        ''' <summary>
        ''' Effect-Status only
        ''' </summary>
        ist_noneffective = 2 ^ 1
        ''' <summary>
        ''' Exception-Value only
        ''' </summary>
        ist_execption = 2 ^ 2
    End Enum

    ''' <summary>
    ''' Per-instance key handed to UpdateFrequencyController.mGlobal.updateRequest when a status
    ''' event is re-sent without a real change. Each instance gets its own Guid, so one instance's
    ''' requests never count against another's.
    ''' </summary>
    Private _StatusGID As Guid = Guid.NewGuid
    ''' <summary>
    ''' Per-instance key for the same controller, used for value-changed events that are re-sent
    ''' when the value did not change. It is not serialized, so a deserialized or cloned copy gets a
    ''' new key.
    ''' </summary>
    Private _ValueGID As Guid = Guid.NewGuid

    ''' <summary>
    ''' Property of _DataObject that carries the field's value; checkRangeAndOverTimeInner reads the
    ''' value to test from it, and raiseObjectValueEvents uses its name in change notifications.
    ''' </summary>
    Private _ValuePropertyInfo As PropertyInfo
    ''' <summary>
    ''' Entity whose row state and change events are driven by raiseObjectValueEvents. It is set by
    ''' bindObjectAndField, contextObject or the entity constructor.
    ''' </summary>
    Protected _DataObject As EntityNotifyableBase
    ''' <summary>
    ''' Snapshot of mValueStatus taken at the start of most status mutators. onStatusChanged(True),
    ''' removeNoneffectiveStatusWhenHaveValue and several Success/DoNothing decisions compare the
    ''' current word against it.
    ''' </summary>
    Private _OldStatus As EMDataStatus

#Region "IDisposable Support"
    ''' <summary>
    ''' Read through mDisposed as the early exit of most public methods.
    ''' </summary>
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The flag is set inside the Try before any cleanup, so a second call, or a call made by
        ' an event handler during cleanup, returns at once.
        If Not Me.disposedValue Then
            Try
                Me.disposedValue = True
                If disposing Then
                    ' Waits at most 1000 ms for the write lock; the two trueNext steps clear the
                    ' messages and release the lock only when the lock was obtained, so on a
                    ' timeout the dictionary is left as is and only dropped below.
                    mRWLock.tryEnterWriteLock(1000).trueNext(Sub(p) If _StatusInfoList IsNot Nothing Then _StatusInfoList.Clear()).trueNext(Sub(p) mRWLock.exitWriteLock())
                    If _SystemTimer IsNot Nothing Then
                        ' Removes the minute handler that bindHostView added through
                        ' _SystemTimer.bindOverMinuteEvents; it must run before _SystemTimer is
                        ' set to Nothing below.
                        _SystemTimer.unbindOverMinuteEvents(New EventHandler(AddressOf Me.checkRangeAndOverTime))
                    End If
                    ' The lock object is disposed here and the field is set to Nothing a few lines
                    ' later; lock-using methods rely on their mDisposed checks to stay away from
                    ' it after this point.
                    mRWLock.Dispose()
                End If

                ' These references are dropped whether or not disposing is True. Setting
                ' eValueChangedEvent to Nothing removes every eValueChanged subscriber. The empty
                ' Catch swallows any cleanup exception, so Dispose does not throw.
                _DataObject = Nothing
                _ValuePropertyInfo = Nothing
                _RangAndOverTime = Nothing
                eValueChangedEvent = Nothing
                _UnitManager = Nothing
                _SystemTimer = Nothing
                _StatusInfoList = Nothing
                _Host = Nothing
                mRWLock = Nothing
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' True once Dispose has started; most mutators test it and return a DoNothing result instead
    ''' of touching the released lock or dictionary.
    ''' </summary>
    Public ReadOnly Property mDisposed As Boolean Implements IDataStatusManage.mDisposed
        Get
            Return Me.disposedValue
        End Get
    End Property


    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region


    ''' <summary>
    ''' Every other constructor chains to this one, directly or through another overload, so the
    ''' dictionary and the named lock exist before setStatus or pushValue runs. Example: caption
    ''' "Level" names the lock "Level_DataStatus".
    ''' </summary>
    Public Sub New(pCaption As String)
        mCaption = pCaption
        ' The lock name is fixed here; later changes to mCaption do not rename it.
        mRWLock.mName = pCaption & "_DataStatus"
        _StatusInfoList = New Dictionary(Of EMDataStatus, String)
    End Sub

    Public Sub New()
        Me.New(String.Empty)
    End Sub


    Public Sub New(pStatus As EMDataStatus, pMessage As String)
        Me.New(pStatus, pMessage, "")
    End Sub

    ''' <summary>
    ''' setStatus replaces the whole status word with pStatus and stores pMessage for each enum
    ''' member that pStatus contains.
    ''' </summary>
    Public Sub New(pStatus As EMDataStatus, pMessage As String, pCaption As String)
        Me.New(pCaption)
        Me.setStatus(pStatus, pMessage)
    End Sub

    ''' <summary>
    ''' The argument is in minutes and is stored in seconds: 5 gives mOvertimeSecond = 300. Zero or
    ''' a negative value turns the overtime check off, because checkRangeAndOverTimeInner requires
    ''' mOvertimeSecond &gt; 0.
    ''' </summary>
    Public Sub New(pStatus As EMDataStatus, pMessage As String, pOvertimeMinute As Integer)
        Me.New(pStatus, pMessage, "")
        mOvertimeSecond = pOvertimeMinute * 60
    End Sub

    Public Sub New(pStatus As EMDataStatus, pMessage As String, pOvertimeMinute As Integer, pCaption As String)
        Me.New(pStatus, pMessage, pCaption)
        mOvertimeSecond = pOvertimeMinute * 60
    End Sub

    ''' <summary>
    ''' The entity is only stored here; no property is bound, so range checks stay off until
    ''' bindObjectAndField or bindDataFieldRangAndOvertime supplies one.
    ''' </summary>
    Public Sub New(pEntity As EntityNotifyableBase, pStatus As EMDataStatus, pMessage As String,
                   pOvertimeMinute As Integer, pCaption As String)
        Me.New(pStatus, pMessage, pCaption)
        _DataObject = pEntity
        mOvertimeSecond = pOvertimeMinute * 60
    End Sub

    ''' <summary>
    ''' pushValue stores the value and stamps mValueTime without creating a back value or running
    ''' the range check.
    ''' </summary>
    Public Sub New(pStatus As EMDataStatus, pMessage As String, pValue As Decimal?, pOvertimeMinute As Integer,
                   pCaption As String)
        Me.New(pStatus, pMessage, pOvertimeMinute, pCaption)
        Me.pushValue(pValue)

    End Sub


#Region "*** Receive pushed data when system need but not send request ***"

    ''' <summary>
    ''' Performs no work and returns success.
    ''' </summary>
    Public Function init() As SuccessFailResult

        Return SuccessFailResult.mSuccess
    End Function

    ''' <summary>
    ''' Explicit interface implementation; it forwards to the public overload, which returns the
    ''' concrete SuccessFailResult.
    ''' </summary>
    Private Function IDataStatusManage_receiveData(ByRef pOldValue As Double?, pNewValue As Double?, Optional pNotChecked As Boolean = False) As ISuccessFailResult Implements IDataStatusManage.receiveData
        Return Me.receiveData(pOldValue, pNewValue, pNotChecked)
    End Function

    ''' <summary>
    ''' Gate for values pushed by other modules. When pNotChecked is False, a fixed or manual status
    ''' or a non-numeric value makes it return DoNothing rather than the failure text of
    ''' checkBeforeReceive, so callers cannot tell a rejected value from an unchanged one. Accepted
    ''' values take the obsolete setActiveAndValue path.
    ''' </summary>
    Public Function receiveData(ByRef pOldValue As Double?, pNewValue As Double?, Optional pNotChecked As Boolean = False) As SuccessFailResult
        If pNotChecked OrElse Me.checkBeforeReceive(pNewValue).mResult = EMSuccessFail.resultSuccess Then
            Return Me.setActiveAndValue(pOldValue, pNewValue)
        Else
            Return SuccessFailResult.mDoNothingResult
        End If
    End Function

    Private Function IDataStatusManage_receiveData(ByRef pOldValue As Decimal?, pNewValue As Decimal?, Optional pNotChecked As Boolean = False) As ISuccessFailResult Implements IDataStatusManage.receiveData
        Return Me.receiveData(pOldValue, pNewValue, pNotChecked)
    End Function

    ''' <summary>
    ''' Same gate as the Double overload, but accepted values go through activeAndSetValue, which
    ''' clears the noneffective flags before storing the value.
    ''' </summary>
    Public Function receiveData(ByRef pOldValue As Decimal?, pNewValue As Decimal?,
                                Optional pNotChecked As Boolean = False) As SuccessFailResult
        If pNotChecked OrElse Me.checkBeforeReceive(pNewValue).mResult = EMSuccessFail.resultSuccess Then
            Return Me.activeAndSetValue(pOldValue, pNewValue)
        Else
            Return SuccessFailResult.mDoNothingResult
        End If
    End Function


    ''' <summary>
    ''' True when there is no value object or when the noneValue flag is set, even if a number is
    ''' still stored.
    ''' </summary>
    Public Function isNullValue() As Boolean Implements IDataStatusManage.isNullValue
        If Me.mValue Is Nothing OrElse Me.containStatus(EMDataStatus.noneValue) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' No mater fix or manual value, can't update.
    ''' </summary>
    Public Function valueLocked() As Boolean Implements IDataStatusManage.valueLocked
        ' Either flag blocks checkBeforeReceive, so receiveData drops pushed values while one of
        ' them is set.
        If Me.containStatus(EMDataStatus.fixed) OrElse Me.containStatus(EMDataStatus.manualValue) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Overridable Function IDataStatusManage_checkBeforeReceive(pValueObject As Object) As ISuccessFailResult Implements IDataStatusManage.checkBeforeReceive
        Return checkBeforeReceive(pValueObject)
    End Function

    ''' <summary>
    ''' Fixed is tested before manual, so an instance holding both reports the fixed message. Only
    ''' when neither is set does the value itself get checked.
    ''' </summary>
    Public Overridable Function checkBeforeReceive(pValueObject As Object) As SuccessFailResult
        If Me.containStatus(EMDataStatus.fixed) Then
            Return SuccessFailResult.createFailResult(My.Resources.RSDataStatus.rFixed)
        ElseIf Me.containStatus(EMDataStatus.manualValue) Then
            Return SuccessFailResult.createFailResult(My.Resources.RSDataStatus.rManual)
        Else
            Return checkValueValid(pValueObject).toSuccessFailResult()
        End If
    End Function

    ''' <summary>
    ''' Unlike checkBeforeReceive, this does not inspect the source's value: a non-empty source is
    ''' enough once the fixed and manual checks have passed.
    ''' </summary>
    Public Overridable Function checkBeforeReceiveStatus(pStatusObject As IDataStatusManage) As SuccessFailResult
        If Me.containStatus(EMDataStatus.fixed) Then
            Return SuccessFailResult.createFailResult(My.Resources.RSDataStatus.rFixed)
        ElseIf Me.containStatus(EMDataStatus.manualValue) Then
            Return SuccessFailResult.createFailResult(My.Resources.RSDataStatus.rManual)
        ElseIf pStatusObject Is Nothing Then
            Return SuccessFailResult.createFail(String.Format(My.Resources.RSDataStatus.rCannotEmptyStateObjectWithCodeFmt, "{B7DAD769-591A-46CB-8BDB-F96DD0FD30AA}"))
        Else
            Return SuccessFailResult.mSuccess
        End If
    End Function

    ''' <summary>
    ''' Nothing is rejected with its own message and code. Other input counts as valid when
    ''' NumericHelper.isNumeric, called with True as its second argument, accepts it.
    ''' </summary>
    Protected Function checkValueValid(pValueObject As Object) As YesNoResult
        If pValueObject Is Nothing Then
            Return YesNoResult.createNo(String.Format(My.Resources.RSDataStatus.rCannotEmptyValueObjectWithCodeFmt, "{9E7EEDAA-1235-4A56-A602-D6DA81C1AEDA}"))
        End If

        Try
            If NumericHelper.isNumeric(pValueObject, True) Then
                Return YesNoResult.mYes
            Else
                ' The rejected value is shown in brackets after the message; CType to String can
                ' itself throw for some types, which the Catch below turns into an unknown result.
                Return YesNoResult.createNo(My.Resources.RSDataStatus.rInvalidNumValue &
                           String.Format(":[{0}]", CType(pValueObject, String)))
            End If
        Catch ex As Exception
            Return YesNoResult.createExceptionUnknown(My.Resources.RSDataStatus.rInvalidNumValue, ex)
        End Try

    End Function

#End Region


#Region "*** Binding Resource ***"

    ''' <summary>
    ''' Gate for checkRangeAndOverTimeInner: until one of the bind methods sets it to True, no
    ''' overtime or range flag is added or removed.
    ''' </summary>
    Protected _SystemConfigOK As Boolean
    ''' <summary>
    ''' Kept only by bindHostView, and used by Dispose to unhook the minute handler.
    ''' </summary>
    Protected _SystemTimer As ISystemTimer
    Protected _Host As IHostView
    ''' <summary>
    ''' Late-bound object (its members are accessed on Object), read for mSystemConfigOK here and
    ''' for mNullValueInfo in getValueText when no host view is bound.
    ''' </summary>
    Protected _GlobalProperty As Object
    Protected _UnitManager As IUnitManager

    ''' <summary>
    ''' pHost must not be Nothing; only the config read is guarded. mSystemConfigOK is read once
    ''' here, and until it is true no range or overtime check runs. The per-minute timer then
    ''' drives checkRangeAndOverTime until Dispose unbinds it.
    ''' </summary>
    ''' <summary>
    ''' The host's framework as the tank monitor hands it over (its global properties, its system timer
    ''' and the unit manager): like bindHostView, the configured flag (mSystemConfigOK) is read once,
    ''' and the range and overtime check runs on the timer's minute event (eOverMinute).
    ''' </summary>
    Public Function bindGlobal(pGlobalProperty As Object, pSystemTimer As Object, pUnitManager As IUnitManager) As SuccessFailResult
        ' CBool on the late-bound member throws if the object has no mSystemConfigOK, and that
        ' exception reaches the caller.
        If pGlobalProperty IsNot Nothing Then _SystemConfigOK = CBool(pGlobalProperty.mSystemConfigOK)
        _GlobalProperty = pGlobalProperty
        _UnitManager = pUnitManager
        If pSystemTimer IsNot Nothing Then
            ' The event is looked up by name through reflection, so any timer type exposing an
            ' EventHandler event named eOverMinute works; if there is no such event, no handler is
            ' attached and the call still reports success.
            Dim vMinuteEvent As EventInfo = pSystemTimer.GetType().GetEvent("eOverMinute")
            If vMinuteEvent IsNot Nothing Then vMinuteEvent.AddEventHandler(pSystemTimer, New EventHandler(AddressOf Me.checkRangeAndOverTime))
        End If
        Return SuccessFailResult.mSuccess
    End Function

    ''' <summary>
    ''' Unlike bindGlobal, this keeps the host, reading its null-value text and message center
    ''' later, and keeps the timer for Dispose.
    ''' </summary>
    Public Function bindHostView(pHost As IHostView) As SuccessFailResult
        _Host = pHost
        If _Host IsNot Nothing Then
            ' A property manager that lacks mSystemConfigOK yields False, which leaves range and
            ' overtime checks off.
            _SystemConfigOK = _Host.mHostBasics.getPropertyManager.getBooleanPropertyByName("mSystemConfigOK", False)
        End If
        ' This unit manager is what getValueText(pUnitClass) later uses to format the value.
        _UnitManager = pHost.getUnitManager()
        _SystemTimer = pHost.mHostBasics.getSystemTimer
        If _SystemTimer IsNot Nothing Then
            _SystemTimer.bindOverMinuteEvents(New EventHandler(AddressOf Me.checkRangeAndOverTime))
        End If

        Return SuccessFailResult.mSuccess
    End Function


    ''' <summary>
    ''' Both arguments are checked before anything is assigned, so a failed call leaves any earlier
    ''' binding in place.
    ''' </summary>
    Public Function bindObjectAndField(pDataObject As EntityNotifyableBase,
                                       pPropertyInfo As PropertyInfo) As SuccessFailResult
        If pDataObject Is Nothing Then
            Return SuccessFailResult.createFailResult(String.Format(My.Resources.Resources.rsCannotEmptyObjecWithErrCodetFmt, "pDataObject",
                                                                    "{65983BD6-001F-417F-B7FB-79691780D0BF}"))
        End If
        If pPropertyInfo Is Nothing Then
            Return SuccessFailResult.createFailResult(String.Format(My.Resources.Resources.rsCannotEmptyObjecWithErrCodetFmt, "pPropertyInfo",
                                                                    "{ACA46137-1C98-438A-BF4D-B1318F879920}"))
        End If

        _DataObject = pDataObject
        _ValuePropertyInfo = pPropertyInfo
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' Replaces only the entity; the previously bound property stays, so the property name used in
    ''' events may belong to another entity's type.
    ''' </summary>
    Public Sub contextObject(pDataObject As EntityNotifyableBase)
        _DataObject = pDataObject
    End Sub
#End Region

#Region "*** Value output Functions ***"

    ''' <summary>
    ''' With no value, or with the noneValue flag set, it returns the host's configured null text,
    ''' or an empty string when no host is bound. Otherwise it formats through the IHostView
    ''' overload, which gets the field _UnitManager.
    ''' </summary>
    Public Function getValueText(pUnitClass As EMUnitClass) As String Implements IDataStatusManage.getValueText
        If Me.mValue Is Nothing OrElse Me.containStatus(EMDataStatus.noneValue) Then
            If _Host IsNot Nothing Then
                Return _Host.mHostBasics.getPropertyManager.getStringPropertyByName("mNullValueInfo", "")
            Else
                Return ""
            End If
        Else
            Return Me.getValueText(pUnitClass, CDec(Me.mValue), _UnitManager, _Host)
        End If
    End Function

    ''' <summary>
    ''' Picks the global-property overload when no host view is bound (as after bindGlobal), and the
    ''' host-view overload otherwise.
    ''' </summary>
    Public Function getValueText(pUnitClass As EMUnitClass, mValue As Decimal?, pUnitManager As IUnitManager) As String
        If _Host Is Nothing Then Return Me.getValueText(pUnitClass, mValue, pUnitManager, _GlobalProperty)
        Return Me.getValueText(pUnitClass, mValue, pUnitManager, _Host)
    End Function

    ''' <summary>
    ''' As the tank monitor asks it, with the host's global properties (bindGlobal): their null text
    ''' (mNullValueInfo) when there is no value.
    ''' </summary>
    Public Function getValueText(pUnitClass As EMUnitClass, mValue As Decimal?, pUnitManager As IUnitManager, pGlobalProperty As Object) As String
        ' Both the null text and the formatting come from late-bound or injected objects; an
        ' unbound global property object throws here.
        If Not mValue.HasValue OrElse Me.containStatus(EMDataStatus.noneValue) Then Return CStr(pGlobalProperty.mNullValueInfo)
        Return pUnitManager.formatByUnitClass(pUnitClass, mValue, False, -1)
    End Function

    ''' <summary>
    ''' The null text is taken from the host's global properties, while getValueText(pUnitClass)
    ''' reads the property manager; the two sources can differ.
    ''' </summary>
    Public Function getValueText(pUnitClass As EMUnitClass, mValue As Decimal?,
                                 pUnitManager As IUnitManager, pHostView As IHostView) As String
        If Not mValue.HasValue OrElse Me.containStatus(EMDataStatus.noneValue) Then
            Return pHostView.mHostBasics.getGlobalProperty("mNullValueInfo")
        Else
            Return pUnitManager.formatByUnitClass(pUnitClass, mValue, False, -1)
        End If
    End Function

    ''' <summary>
    ''' The text form is the JSON produced by serialize, so it is empty when the read lock cannot be
    ''' obtained.
    ''' </summary>
    Public Overrides Function toString() As String Implements IDataStatusManage.ToString
        Return Me.toJsonString()
    End Function

    Public Overridable Function toJsonString() As String Implements IDataStatusManage.toJsonString
        Return Me.serialize()
    End Function


    ''' <summary>
    ''' CStr of the stored object, so a stored Decimal 12.5 gives "12.5" formatted with the current
    ''' culture.
    ''' </summary>
    Public Function getValueString() As String Implements IDataStatusManage.getValueString
        If Me.mValue Is Nothing Then
            Return String.Empty
        Else
            Return CStr(Me.mValue)
        End If
    End Function

    ''' <summary>
    ''' Same conversion for the previous value kept by pushInnerValueAndBackValueAndCheckRange.
    ''' </summary>
    Public Function getBackValue() As String Implements IDataStatusManage.getBackValue
        If Me.mBackValue Is Nothing Then
            Return String.Empty
        Else
            Return CStr(Me.mBackValue)
        End If
    End Function


    ''' <summary>
    ''' Two layouts. In simple mode: the commonStatus message, then the action message, then the
    ''' progress message, skipping empty parts. Example: "Normal" and "Filling" with no progress
    ''' give "Normal,Filling". In detail mode: every stored message in the dictionary's enumeration
    ''' order, followed by the progress message.
    ''' </summary>
    Public Function getStatusString() As String Implements IDataStatusManage.getStatusString
        If Me.disposedValue Then
            Return String.Empty
        End If

        If Me.mSimpleMode Then
            Return String.Concat(Me.getSingleStatusString(EMDataStatus.commonStatus, ""),
                                 If(String.IsNullOrEmpty(Me.mActionMsg), "", "," & Me.mActionMsg),
                                 If(String.IsNullOrEmpty(Me.mProgressMsg), "", "," & Me.mProgressMsg))
        Else
            Dim sRet As String = String.Empty
            ' When the read lock is not obtained within 3000 ms, the join is skipped and an empty
            ' string is returned.
            mRWLock.tryEnterReadLock(3000).trueNext(
                Sub(p1)
                    sRet = String.Join(",", Me._StatusInfoList.Values.ToArray) &
                        If(String.IsNullOrEmpty(Me.mProgressMsg), "", "," & Me.mProgressMsg)
                End Sub).trueNext(Sub(p2) mRWLock.exitReadLock())
            Return sRet
        End If
    End Function

    ''' <summary>
    ''' Collects the messages of every flag that overlaps pStatus, in the order the members are
    ''' declared in EMDataStatus, not in insertion order. A lock timeout or any exception yields an
    ''' empty string.
    ''' </summary>
    Public Function getStatusString(pStatus As EMDataStatus) As String Implements IDataStatusManage.getStatusString
        If Me.disposedValue Then
            Return String.Empty
        End If


        Dim sBuffer As New StringBuilder
        Try
            ' throwIfFalse turns a lock timeout into an exception, which the outer Catch absorbs;
            ' the inner Finally runs only after the lock was obtained, so exitReadLock is not
            ' called without it.
            mRWLock.tryEnterReadLock(3000).throwIfFalse()
            Try

                If _StatusInfoList IsNot Nothing Then
                    Dim sStatus As EMDataStatus
                    ' GetFields on an enum also returns the instance field that holds the
                    ' underlying value; the FieldType test below skips it because its type is
                    ' Integer, not EMDataStatus.
                    For Each fi As FieldInfo In GetType(EMDataStatus).GetFields
                        If fi.FieldType Is GetType(EMDataStatus) Then
                            sStatus = CType(fi.GetValue(GetType(EMDataStatus)), EMDataStatus)
                            ' A member that combines several bits matches when any of them
                            ' overlaps pStatus, but it is printed only if the dictionary holds
                            ' that exact combined key.
                            If (sStatus And pStatus) > 0 AndAlso _StatusInfoList.ContainsKey(sStatus) Then
                                If sBuffer.Length > 0 Then sBuffer.Append(",")
                                sBuffer.Append(_StatusInfoList(sStatus))
                            End If
                        End If
                    Next
                End If

                Return sBuffer.ToString
            Finally
                mRWLock.exitReadLock()
            End Try
        Catch ex As Exception

        End Try

        Return String.Empty
    End Function

    ''' <summary>
    ''' pDefault decides what a missing flag yields: Nothing gives the library default text from
    ''' DataStatusAssist, any other string (including the "" default) is returned as given. A lock
    ''' timeout gives an empty string.
    ''' </summary>
    Public Function getSingleStatusString(pSingleStatus As EMDataStatus, Optional pDefault As String = "") As String Implements IDataStatusManage.getSingleStatusString

        If Me.disposedValue Then
            Return String.Empty
        End If

        Try
            mRWLock.tryEnterReadLock(3000).throwIfFalse()
            Try
                If _StatusInfoList.ContainsKey(pSingleStatus) Then
                    Return _StatusInfoList(pSingleStatus)
                Else
                    ' Callers that want the built-in text must pass Nothing explicitly; the
                    ' optional default "" suppresses it.
                    If pDefault Is Nothing Then
                        Return DataStatusAssist.getSingleStatusDefaultMessage(pSingleStatus)
                    Else
                        Return pDefault
                    End If
                End If

            Finally
                mRWLock.exitReadLock()
            End Try
        Catch ex As Exception

        End Try

        Return String.Empty
    End Function

    ''' <summary>
    ''' Replaces any prefix up to the first colon with this instance's caption. Example: message
    ''' "Tank1:High" and caption "T2" give "T2:High"; with a blank caption the same message gives
    ''' "High".
    ''' </summary>
    Public Function getSingleStatusStringWithCaption(pSingleStatus As EMDataStatus,
                                                     Optional pDefault As String = "") As String Implements IDataStatusManage.getSingleStatusStringWithCaption

        Dim sRet As String = Me.getSingleStatusString(pSingleStatus, pDefault)
        ' Only the first colon counts, so "A:B:C" loses "A:" and keeps "B:C".
        Dim nIndex As Integer = sRet.IndexOf(":"c)
        If nIndex >= 0 Then
            sRet = sRet.Remove(0, nIndex + 1)
        End If


        If Not String.IsNullOrWhiteSpace(Me.mCaption) Then
            sRet = Me.mCaption + ":" + sRet
        End If

        Return sRet
    End Function


#End Region

#Region "*** Comparer and serialization ***"

    ''' <summary>
    ''' Hashes only the status word, consistent with Equals below: two instances with the same flags
    ''' but different values or messages hash alike.
    ''' </summary>
    Public Overloads Function GetHashCode(obj As DataStatusManage) As Integer Implements IEqualityComparer(Of DataStatusManage).GetHashCode
        Return obj.mValueStatus.GetHashCode()
    End Function

    ''' <summary>
    ''' Json.NET writes only the members marked JsonProperty (the class opts in), so the m-prefixed
    ''' wrappers, the lock and the bindings are not written.
    ''' </summary>
    Public Overridable Function serialize() As String
        Try
            ' The read lock is held during serialization; the getter of C takes it again on the
            ' same thread, which the recursive lock allows. A timeout or any serializer error
            ' returns an empty string.
            mRWLock.tryEnterReadLock(3000).throwIfFalse()
            Try
                Return JsonConvert.SerializeObject(Me)
            Finally
                mRWLock.exitReadLock()
            End Try
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Empty input gives a fresh instance with an empty caption. Json.NET builds the object
    ''' through the parameterless constructor, so the dictionary and lock exist before the
    ''' setters run. Malformed text (InvalidOperationException or a JsonException) gives an empty
    ''' instance; other exceptions reach the caller. The result has no host, data object or range config bound,
    ''' so no range checks run until they are bound.
    ''' </summary>
    Public Shared Function deserialize(pContent As String) As DataStatusManage
        If String.IsNullOrEmpty(pContent) Then
            Return New DataStatusManage(String.Empty)
        End If

        Try
            Return JsonConvert.DeserializeObject(Of DataStatusManage)(pContent)
        Catch ex As InvalidOperationException
            Return New DataStatusManage()
        Catch ex As JsonException
            Return New DataStatusManage()
        End Try
    End Function

    ''' <summary>
    ''' Equality by status word only. Neither argument may be Nothing, as mValueStatus is read
    ''' directly from both.
    ''' </summary>
    Public Overloads Function Equals(x As DataStatusManage, y As DataStatusManage) As Boolean Implements IEqualityComparer(Of DataStatusManage).Equals
        If x.mValueStatus.Equals(y.mValueStatus) Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

#Region "*** Action ***"

    ''' <summary>
    ''' Or evaluates both sides; either a non-zero mDataAction or the action flag counts as action
    ''' status.
    ''' </summary>
    Public Function isActionStatus() As Boolean Implements IDataStatusManage.isActionStatus
        If CInt(Me.mDataAction) > 0 Or Me.containStatus(EMDataStatus.action) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IDataStatusManage_setAction(Optional pMessage As String = "") As ISuccessFailResult Implements IDataStatusManage.setAction
        Return Me.setAction(pMessage)
    End Function

    ''' <summary>
    ''' The action flag goes through applySingleStatus, so it must be a single flag, and any message
    ''' differing from the current one replaces it. mDataAction and mActionMsg are set whatever that
    ''' call returned, and a status event is raised unconditionally afterwards.
    ''' </summary>
    Public Function setAction(Optional pMessage As String = "") As SuccessFailResult
        Me.applySingleStatus(EMDataStatus.action, pMessage)
        Me.mDataAction = EMDataAction.daAction
        Me.mActionMsg = pMessage
        Me.onStatusChanged(False)
        Return SuccessFailResult.mSuccess
    End Function

    Public Function IDataStatusManage_removeAction() As ISuccessFailResult Implements IDataStatusManage.removeAction
        Return Me.removeAction()
    End Function

    ''' <summary>
    ''' removeStatus is told not to raise its own event, leaving the single onStatusChanged call
    ''' below to announce the change.
    ''' </summary>
    Public Function removeAction() As SuccessFailResult
        Me.removeStatus(EMDataStatus.action, True)
        Me.mDataAction = EMDataAction.daNothing
        Me.mActionMsg = String.Empty
        Me.onStatusChanged(False)
        Return SuccessFailResult.mSuccess
    End Function

    Public Function IDataStatusManage_setNullValueOnlySelf(Optional pNullMessage As String = "") As ISuccessFailResult Implements IDataStatusManage.setNullValueOnlySelf
        Return Me.setNullValueOnlySelf(pNullMessage)
    End Function

    ''' <summary>
    ''' Replaces the whole status word with noneValue and clears the stored value. Pushing Nothing
    ''' never hits the equality shortcut in pushInnerValueAndBackValueAndCheckRange, so that call
    ''' returns success, and eValueChanged is raised whenever the instance is not disposed.
    ''' </summary>
    Public Function setNullValueOnlySelf(Optional pNullMessage As String = "") As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothing

        ' setStatus stores pNullMessage as given; with the default "" the noneValue message is an
        ' empty string, not the library default.
        Me.setStatus(EMDataStatus.noneValue, pNullMessage)
        Return Me.pushInnerValueAndBackValueAndCheckRange(Nothing).trueNext(
            Sub(p) Me.raiseEventsValueChanged()).nothingAsTrue()
    End Function

    Public Function IDataStatusManage_setNormalValueOnlySelf(pNewValue As Decimal) As ISuccessFailResult Implements IDataStatusManage.setNormalValueOnlySelf
        Return Me.setNormalValueOnlySelf(pNewValue)
    End Function

    ''' <summary>
    ''' Resets the status word to commonStatus alone and stores the value without writing it back to
    ''' any caller field. onStatusChanged(True) compares against the snapshot taken in setStatus, so
    ''' the extra event fires only when the word actually changed.
    ''' </summary>
    Public Function setNormalValueOnlySelf(pNewValue As Decimal) As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothing

        Me.setStatus(EMDataStatus.commonStatus, "").trueNext(Sub(p) Me.onStatusChanged(True))
        Return Me.innerSetValueOnlySelf(pNewValue).trueNext(Sub(p) Me.raiseEventsValueChanged())
    End Function

    ''' <summary>
    ''' Converts through NumericHelper.getDecimalNumericWR; only a converted value reaches
    ''' pushInnerValueAndBackValueAndCheckRange, and the DoNothing of an unchanged value is passed
    ''' through nothingAsTrue.
    ''' </summary>
    Protected Function innerSetValueOnlySelf(pNewValue As Object) As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothing

        Return NumericHelper.getDecimalNumericWR(pNewValue, False).trueNextResult(Function(p) _
            Me.pushInnerValueAndBackValueAndCheckRange(p.mValue).toSuccessFailResult(Of Decimal)(p.mValue)).toSuccessFailResult().nothingAsTrue()
    End Function

#End Region

#Region "*** Events ***"

    ''' <summary>
    ''' Of these events, eValueChanged and eManualValueOpened carry the value and are not part of
    ''' the IDataStatusManage contract. The others are declared through the interface.
    ''' </summary>
    Public Event eStatusChanged As EventHandler Implements IDataStatusManage.eStatusChanged
    Public Event eValueChanged As EventHandler(Of ValueEventArgs(Of Decimal?))
    Public Event eValueTimeChanged As EventHandler Implements IDataStatusManage.eValueTimeChanged
    Public Event eStatusTimeChanged As EventHandler Implements IDataStatusManage.eStatusTimeChanged
    Public Event eManualValueOpened As EventHandler(Of ValueEventArgs(Of Decimal))
    Public Event eManualValueClosed As EventHandler Implements IDataStatusManage.eManualValueClosed

    ''' <summary>
    ''' The compiler-generated eStatusChangedEvent field is Nothing when there are no subscribers,
    ''' so eStatusTimeChanged is raised from here only when eStatusChanged also has subscribers.
    ''' _disableStatusChangedEvent mutes both while checkRangeAndOverTimeInner runs.
    ''' </summary>
    Protected Sub onStatusChanged(Optional pCheckStatusChanged As Boolean = False)
        If eStatusChangedEvent IsNot Nothing AndAlso Not Me._disableStatusChangedEvent Then
            If pCheckStatusChanged Then
                ' With pCheckStatusChanged True, the comparison is against _OldStatus, which is
                ' valid only if the calling path refreshed the snapshot first.
                If Me._OldStatus <> Me.mValueStatus Then
                    RaiseEvent eStatusChanged(Me, EventArgs.Empty)
                    RaiseEvent eStatusTimeChanged(Me, EventArgs.Empty)
                End If
            Else
                RaiseEvent eStatusChanged(Me, EventArgs.Empty)
                RaiseEvent eStatusTimeChanged(Me, EventArgs.Empty)
            End If
        End If
    End Sub

    Public Sub raiseEventStatusChanged() Implements IDataStatusManage.raiseEventStatusChanged
        Me.onStatusChanged(False)
    End Sub

    ''' <summary>
    ''' Throttled form: the event is raised only when the global controller accepts a request for
    ''' this instance's value key with 3000 as its argument.
    ''' </summary>
    Public Sub raiseEventsValueChangedByFrequencyController()
        If Not Me.mDisposed AndAlso UpdateFrequencyController.mGlobal.updateRequest(Me._ValueGID, 3000).isOK() Then
            Me.raiseEventsValueChanged()
        End If
    End Sub

    ''' <summary>
    ''' The args carry the decimal value (Nothing when empty) and the value time, with the current
    ''' time standing in when no value time is set.
    ''' </summary>
    Public Sub raiseEventsValueChanged() Implements IDataStatusManage.raiseEventsValueChanged
        If Not Me.mDisposed Then
            If eValueChangedEvent IsNot Nothing Then
                ' mDecValue uses CType on the stored object; a non-numeric value object would
                ' throw here.
                RaiseEvent eValueChanged(Me, New ValueEventArgs(Of Decimal?)(Me.mDecValue, Me.mValueTime.GetValueOrDefault(DateTime.Now)))
            End If
            If Me._DataObject IsNot Nothing Then
                Me.raiseObjectValueEvents()
            End If
        End If
    End Sub

    ''' <summary>
    ''' An empty value is reported as 0 because the args take a non-nullable Decimal.
    ''' </summary>
    Public Sub raiseEventManualValueOpened()
        If Not Me.mDisposed Then
            If eManualValueOpenedEvent IsNot Nothing Then
                RaiseEvent eManualValueOpened(Me, New ValueEventArgs(Of Decimal)(Me.mDecValue.GetValueOrDefault(0D), Me.mValueTime.GetValueOrDefault(DateTime.Now)))
            End If
            If Me._DataObject IsNot Nothing Then
                Me.raiseObjectValueEvents()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Besides the event, it refreshes the bound entity so bindings see the value restored on
    ''' closing.
    ''' </summary>
    Public Sub raiseEventManualValueClosed()
        If Not Me.mDisposed Then
            If eManualValueClosedEvent IsNot Nothing Then
                RaiseEvent eManualValueClosed(Me, EventArgs.Empty)
            End If
            If Me._DataObject IsNot Nothing Then
                Me.raiseObjectValueEvents()
            End If
        End If
    End Sub

    Public Sub raiseEventsValueTimeChanged() Implements IDataStatusManage.raiseEventsValueTimeChanged
        If Not Me.mDisposed AndAlso eValueTimeChangedEvent IsNot Nothing Then
            RaiseEvent eValueTimeChanged(Me, EventArgs.Empty)
        End If
    End Sub

    Public Sub raiseEventsStatusTimeChanged() Implements IDataStatusManage.raiseEventsStatusTimeChanged
        If Not Me.mDisposed AndAlso eStatusTimeChangedEvent IsNot Nothing Then
            RaiseEvent eStatusTimeChanged(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Order matters for listeners: the row state is updated first, then PropertyChanged, then the
    ''' entity's own value-changed event carrying new and previous values.
    ''' </summary>
    Protected Sub raiseObjectValueEvents()
        If Me._DataObject IsNot Nothing Then
            Me._DataObject.autoChangeRowState()
            If Me._ValuePropertyInfo IsNot Nothing Then
                Me._DataObject.sendPropertyChanged(Me._ValuePropertyInfo.Name)
                Me._DataObject.raiseValueChangedEvent(New Lorvinix.DBProxy.ValueChangedEventArgs(Me._ValuePropertyInfo.Name, Me.mValue, Me.mBackValue))
            Else
                ' Without a bound property, an empty property name is sent, which the entity
                ' passes on as a change of unspecified members.
                Me._DataObject.sendPropertyChanged("")
                Me._DataObject.raiseValueChangedEvent(New Lorvinix.DBProxy.ValueChangedEventArgs("", Me.mValue, Me.mBackValue))
            End If
        End If
    End Sub

#End Region


#Region "*** Properties ***"

    <DisplayName("mCaption")>
    <JsonProperty()>
    Public Property T As String
    <DisplayName("mSimple")>
    <JsonProperty()>
    Public Property S As Boolean

    ''' <summary>
    ''' Chooses the compact layout in getStatusString. setSimpleStatusAndInfo and copyStatus set it;
    ''' copyTo does not copy it.
    ''' </summary>
    Public Property mSimpleMode As Boolean Implements IDataStatusManage.mSimpleMode
        Get
            Return Me.S
        End Get
        Set(value As Boolean)
            Me.S = value
        End Set
    End Property


    ''' <summary>
    ''' Used as the lock name at construction and as the prefix in getSingleStatusStringWithCaption;
    ''' inheritStatus and impactStatus bring the source's caption into this instance's messages
    ''' through that method.
    ''' </summary>
    Public Property mCaption As String Implements IDataStatusManage.mCaption
        Get
            Return Me.T
        End Get
        Set(value As String)
            Me.T = value
        End Set
    End Property


    <DisplayName("mValueStatus")>
    <JsonProperty()>
    Public Property B As EMDataStatus

    ''' <summary>
    ''' Output Library
    ''' </summary>
    Public Property mValueStatus As EMDataStatus Implements IDataStatusManage.mValueStatus
        Get
            ' The setter changes the word without touching the messages or raising events; the
            ' mutators below keep the two in step and raise events themselves.
            Return Me.B
        End Get
        Set(value As EMDataStatus)
            Me.B = value
        End Set
    End Property

    ''' <summary>
    ''' Keys are EMDataStatus values and values are their display messages. applySingleStatusThird
    ''' and removeStatusSecond add and remove entries together with the matching bits; writes take
    ''' mRWLock's write lock.
    ''' </summary>
    Private _StatusInfoList As Dictionary(Of EMDataStatus, String)

    <DisplayName("mStatusInfoList")>
    <JsonProperty()>
    Public Property C As Dictionary(Of EMDataStatus, String)
        Get
            ' Returns the live dictionary instance, not a copy, creating it first if needed. The
            ' lock covers only that creation and the read of the field; callers then use the
            ' dictionary outside it.
            Try
                Me.mRWLock.enterReadLock()
                If _StatusInfoList Is Nothing Then
                    _StatusInfoList = New Dictionary(Of EMDataStatus, String)
                End If
                Return _StatusInfoList
            Finally
                Me.mRWLock.exitReadLock()
            End Try
        End Get
        Set(value As Dictionary(Of EMDataStatus, String))
            ' The setter does not take the lock. Json.NET and copyTo assign through here.
            _StatusInfoList = value
        End Set
    End Property

    Public Property mStatusInfoList As Dictionary(Of EMDataStatus, String) Implements IDataStatusManage.mStatusInfoList
        Get
            Return Me.C
        End Get
        Set(value As Dictionary(Of EMDataStatus, String))
            Me.C = value
        End Set
    End Property

    <DisplayName("mValueTime")>
    <JsonProperty()>
    Public Property D As DateTime?
    ''' <summary>
    ''' Normal time to update value(set normalValue)
    ''' </summary>
    Public Property mValueTime As DateTime? Implements IDataStatusManage.mValueTime
        Get
            ' Every assignment raises eValueTimeChanged, even when the time is unchanged.
            ' pushInnerValueAndBackValueAndCheckRange assigns it on each push, including pushes of
            ' an equal value.
            Return Me.D
        End Get
        Set(value As DateTime?)
            ' Paths that must stamp the time without an event write H or D directly instead of
            ' going through the wrapper.
            Me.D = value
            Me.raiseEventsValueTimeChanged() 'Only event,not auto
        End Set
    End Property

    <DisplayName("mStatusTime")>
    <JsonProperty()>
    Public Property H As DateTime?
    ''' <summary>
    ''' Record the start-time of status
    ''' </summary>
    Public Property mStatusTime As DateTime? Implements IDataStatusManage.mStatusTime
        Get
            Return Me.H
        End Get
        Set(value As DateTime?)
            ' setStatus and the simple-info methods go through this setter and raise
            ' eStatusTimeChanged; applySingleStatusThird and removeStatusSecond write H directly
            ' and raise nothing.
            Me.H = value
            Me.raiseEventsStatusTimeChanged()
        End Set
    End Property

    ''' <summary>
    ''' Some unknown reason to set value,but value keep.Then recover.
    ''' Recover if right back in keep time also false,otherwise just output lib.
    ''' </summary>
    <DisplayName("mBackValue")>
    <JsonProperty()>
    Public Property E As Object

    Public Property mBackValue As Object Implements IDataStatusManage.mBackValue
        Get
            Return Me.E
        End Get
        Set(value As Object)
            Me.E = value
        End Set
    End Property

    <DisplayName("mValue")>
    <JsonProperty()>
    Public Property V As Object

    ''' <summary>
    '''only outputLib
    ''' </summary>
    Public Property mValue As Object Implements IDataStatusManage.mValue
        Get
            ' Holds a boxed Decimal after numeric pushes, but innerSetPropertyValue stores
            ' whatever the entity property returns, so its type is not fixed.
            Return Me.V
        End Get
        Set(value As Object)
            Me.V = value
        End Set
    End Property

    ''' <summary>
    ''' The getter unboxes through CType and throws for a non-numeric stored object. The setter
    ''' boxes a Decimal?, so an empty Decimal? becomes Nothing.
    ''' </summary>
    Public Property mDecValue As Decimal? Implements IDataStatusManage.mDecValue
        Get
            If Me.V Is Nothing Then
                Return Nothing
            Else
                Return CType(Me.V, Decimal)
            End If
        End Get
        Set(value As Decimal?)
            Me.V = value
        End Set
    End Property

    <DisplayName("mBackValueTime")>
    <JsonProperty()>
    Public Property F As DateTime?
    ''' <summary>
    ''' The time of last value(laster backvalue).
    ''' </summary>
    Public Property mBackValueTime As DateTime? Implements IDataStatusManage.mBackValueTime
        Get
            Return Me.F
        End Get
        Set(value As DateTime?)
            Me.F = value
        End Set
    End Property

    ''' <summary>
    ''' Window in minutes during which closeManualValueAndCheck and tryResetBackValue restore the
    ''' back value. Example: with 1 and a back value time 40 s old, TotalMinutes is about 0.67,
    ''' below 1, so the value is restored. The field is not serialized.
    ''' </summary>
    Public _BackValueKeepMinute As Integer = 1

    <DisplayName("mOvertimeSecond")>
    <JsonProperty()>
    Public Property G As Integer = 0

    ''' <summary>
    ''' Age limit in seconds for mValueTime; values of zero or below disable the overtime check.
    ''' </summary>
    Public Property mOvertimeSecond As Integer Implements IDataStatusManage.mOvertimeSecond
        Get
            Return Me.G
        End Get
        Set(value As Integer)
            Me.G = value
        End Set
    End Property


    <DisplayName("mDataProgress")>
    <JsonProperty()>
    Public Property P As EMDataProgress

    Public Property mDataProgress As EMDataProgress Implements IDataStatusManage.mDataProgress
        Get
            Return Me.P
        End Get
        Set(value As EMDataProgress)
            Me.P = value
        End Set
    End Property

    <DisplayName("mProgressMsg")>
    <JsonProperty()>
    Public Property M As String
    ''' <summary>
    ''' Message for current Progress
    ''' </summary>
    Public Property mProgressMsg As String Implements IDataStatusManage.mProgressMsg
        Get
            Return Me.M
        End Get
        Set(value As String)
            Me.M = value
        End Set
    End Property

    <DisplayName("mDataAction")>
    <JsonProperty()>
    Public Property A As EMDataAction

    Public Property mDataAction As EMDataAction Implements IDataStatusManage.mDataAction
        Get
            Return Me.A
        End Get
        Set(value As EMDataAction)
            Me.A = value
        End Set
    End Property

    <DisplayName("mActionMsg")>
    <JsonProperty()>
    Public Property N As String

    Public Property mActionMsg As String Implements IDataStatusManage.mActionMsg
        Get
            Return Me.N
        End Get
        Set(value As String)
            Me.N = value
        End Set
    End Property
#End Region


#Region "*** Clone ***"

    ''' <summary>
    ''' The new instance gets only the caption through the constructor; copyTo brings the
    ''' JSON-backed state but not simple mode, subscribers, bindings, the range configuration or the
    ''' timer hook.
    ''' </summary>
    Public Overridable Function Clone() As Object Implements ICloneable.Clone
        Dim objRetNew As New DataStatusManage(mCaption)
        Me.copyTo(objRetNew)
        Return objRetNew
    End Function

    ''' <summary>
    ''' Copies the state backed by the letter-named properties, then raises value and status events
    ''' on the target. When the target is this instance's caller in copyFrom, its existing
    ''' subscribers receive them.
    ''' </summary>
    Public Overridable Sub copyTo(pNew As DataStatusManage)
        If pNew IsNot Nothing Then
            pNew.B = Me.B
            ' ToDictionary builds a separate dictionary, so later message changes on either side
            ' do not leak to the other; reading Me.C takes this instance's read lock.
            pNew.C = Me.C.ToDictionary(Function(p) p.Key, Function(p) p.Value)
            pNew.D = Me.D 'As DateTime
            pNew.E = Me.E 'As Object
            pNew.F = Me.F 'As DateTime
            pNew.G = Me.G 'As Integer
            pNew.H = Me.H 'As DateTime
            pNew.V = Me.V 'As Object
            pNew.P = Me.P 'As EMDataProgress
            pNew.M = Me.M 'As String
            pNew.A = Me.A 'As EMDataAction
            pNew.N = Me.N 'As String

            ' These run on the target, so a fresh clone with no subscribers and no entity raises
            ' nothing visible.
            pNew.raiseEventsValueChanged()
            pNew.onStatusChanged(False)
        End If
    End Sub

#End Region

#Region "*** open or close Manual value ***"

    ''' <summary>
    ''' Wraps openManualValueAndCheck and, when it reports true, raises the value and status events
    ''' and tells the receiver the gauge type, the manual value and the overtime in minutes.
    ''' </summary>
    Public Function openManualValue(pReceiver As IManualValueReceiver, pGaugeValueType As EnumGaugeValueType,
                                    pValueFieldPropertyInfo As PropertyInfo,
                                    pObject As Object, pNewValue As Decimal, pOvertimeMinute As Integer,
                                    Optional pManualInfo As String = "") As SuccessFailResult
        If Me.mDisposed Then
            Return SuccessFailResult.mDoNothingResult
        End If

        Dim result As SuccessFailResult = Me.openManualValueAndCheck(pValueFieldPropertyInfo, pObject, pNewValue,
                                                                     pOvertimeMinute, pManualInfo)
        ' The receiver is notified only after local subscribers have seen the change.
        If result.isTrue Then
            Me.raiseEventsValueChanged()
            Me.raiseEventStatusChanged()
            If pReceiver IsNot Nothing Then
                pReceiver.manualValueOpened(New GaugeValueReceivedEventArgs(pGaugeValueType, pNewValue,
                                                                            pOvertimeMinute))
            End If
        End If
        Return result.getSelf

    End Function

    ''' <summary>
    ''' CDec of a Double outside the Decimal range throws OverflowException before any state
    ''' changes.
    ''' </summary>
    Public Function openManualValue(pReceiver As IManualValueReceiver, pGaugeValueType As EnumGaugeValueType,
                                    pPropertyInfo As PropertyInfo,
                                    pObject As Object, pNewValue As Double, pOvertimeMinute As Integer,
                                    Optional pManualInfo As String = "") As SuccessFailResult
        Return Me.openManualValue(pReceiver, pGaugeValueType, pPropertyInfo,
                        pObject, CDec(pNewValue), pOvertimeMinute, pManualInfo)
    End Function

    ''' <summary>
    ''' Open Manual Status and Value mode
    ''' </summary>
    ''' <param name="pOvertimeMinute">Wait minute,-1 for unlimited time</param>
    Public Function openManualValue(pPropertyInfo As PropertyInfo, pObject As Object, pNewValue As Decimal,
                                    pOvertimeMinute As Integer, Optional pManualInfo As String = "") As SuccessFailResult

        ' Same as the receiver overload without the receiver notification; the disposed check
        ' happens inside openManualValueAndCheck.
        Dim result As SuccessFailResult = Me.openManualValueAndCheck(pPropertyInfo, pObject, pNewValue,
                                                                     pOvertimeMinute, pManualInfo)
        If result.mResult = EMSuccessFail.resultSuccess Then
            Me.raiseEventsValueChanged()
            Me.raiseEventStatusChanged()
        End If
        Return result.getSelf
    End Function

    ''' <summary>
    ''' no message
    ''' </summary>
    Protected Function openManualValueAndCheck(pValueFieldPropertyInfo As PropertyInfo,
                                               pObject As Object, pNewValue As Decimal, pOvertimeMinute As Integer,
                                               Optional pManualInfo As String = "") As SuccessFailResult
        ' Order of steps: push the value (the pre-manual value becomes the back value), clear any
        ' manual flag, write the value into the target property, set the overtime, then re-apply
        ' the manual flag. The later steps run only when the push reports true, and the push
        ' result is what the caller receives.
        If Me.mDisposed Then
            Return SuccessFailResult.mDoNothing
        End If
        Try
            Dim result = Me.pushInnerValueAndBackValueAndCheckRange(pNewValue)
            If result.isTrue Then
                ' Removing the flag first makes applyMultiSourceStatus add it afresh through the
                ' clearing branch of applySingleStatusSecond, instead of only updating the message
                ' of a flag already present.
                Me.removeStatus(EMDataStatus.manualValue, True).throwIfFalse()
                ' Writes the same value into the caller's object through reflection, so the entity
                ' and this instance agree.
                PropertyInfoHelper.writePropertyValue(pValueFieldPropertyInfo, pObject, pNewValue, Nothing)
                ' Minutes to seconds: 10 gives 600. The documented -1 for unlimited gives -60,
                ' which the mOvertimeSecond > 0 test in checkRangeAndOverTimeInner treats as no
                ' limit.
                Dim nOverSeconds As Integer = pOvertimeMinute * 60
                If nOverSeconds <> Me.mOvertimeSecond Then Me.mOvertimeSecond = nOverSeconds

                ' An empty info text falls back to the manual resource text so the status string
                ' is never blank for this flag.
                If String.IsNullOrEmpty(pManualInfo) Then pManualInfo = My.Resources.RSDataStatus.rManual
                Me.applyMultiSourceStatus(EMDataStatus.manualValue, pManualInfo).throwIfFalse()
            End If
            Return result
        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail("{554E8E0E-B322-4E5D-9AEE-DE30EF5393F2}",
                                                         "openManualValueAndCheck", ex)
        End Try
    End Function

    ''' <summary>
    ''' This Double overload returns the check result directly and, unlike the Decimal overload with
    ''' the same parameters, raises no value or status events.
    ''' </summary>
    Public Function openManualValue(
             pPropertyInfo As PropertyInfo, pObject As Object, pNewValue As Double,
             pOvertimeMinute As Integer, Optional pManualInfo As String = "") As SuccessFailResult

        Return Me.openManualValueAndCheck(pPropertyInfo, pObject, CDec(pNewValue),
                                          pOvertimeMinute, pManualInfo)
    End Function


    ''' <summary>
    ''' On success the receiver gets the value that remains after closing, which may be the restored
    ''' back value.
    ''' </summary>
    Public Function closeManualValueCore(
               pReceiver As IManualValueReceiver, pGaugeValueType As EnumGaugeValueType,
               pPropertyInfo As PropertyInfo, pObject As Object) As SuccessFailResult
        If Me.mDisposed Then
            Return SuccessFailResult.mDoNothingResult
        End If

        Dim result As SuccessFailResult = Me.closeManualValueAndCheck(pPropertyInfo, pObject)
        If result.mResult = EMSuccessFail.resultSuccess Then
            Me.raiseEventsValueChanged()
            Me.raiseEventStatusChanged()
            If pReceiver IsNot Nothing Then
                ' NumericHelper.getDecimalNumeric converts the current object value for the
                ' receiver.
                pReceiver.manualValueClosed(
                    New GaugeValueReceivedEventArgs(pGaugeValueType, NumericHelper.getDecimalNumeric(Me.mValue)))
            End If
        End If
        Return result.getSelf
    End Function

    ''' <summary>
    ''' Drops the manual flag, restores the configured overtime, brings back the previous value if
    ''' it is recent enough, then reruns the range and overtime check so alarm flags match the value
    ''' now in force.
    ''' </summary>
    Public Function closeManualValueAndCheck(
               pPropertyInfo As PropertyInfo, pObject As Object) As SuccessFailResult
        If Me.mDisposed Then
            Return SuccessFailResult.mDoNothing
        End If

        Try
            Me.closeManualStatusInner.throwIfFalse()

            ' Without a range configuration, the overtime set when manual mode opened stays in
            ' effect.
            If Me._RangAndOverTime IsNot Nothing Then
                Me.mOvertimeSecond = Me._RangAndOverTime.fOverTime.GetValueOrDefault(0)
            End If

            If Me.mBackValueTime.HasValue Then
                Dim nowTime As DateTime = DateTime.Now
                ' Two conditions: the back value must be younger than _BackValueKeepMinute and
                ' numeric. Example: opened with 5.0 replacing 4.2 thirty seconds ago, closing now
                ' writes 4.2 back into the property and into mValue.
                If nowTime.Subtract(Me.mBackValueTime.Value).TotalMinutes < Me._BackValueKeepMinute AndAlso
                    NumericHelper.isNumeric(Me.mBackValue, False) Then
                    Dim nNewValue As Decimal = NumericHelper.getDecimalNumeric(Me.mBackValue)
                    PropertyInfoHelper.writePropertyValue(pPropertyInfo, pObject, nNewValue, Nothing)
                    ' mValue is assigned directly, not pushed, so the back value is left as it was
                    ' and the value time becomes the back value's time.
                    Me.mValue = nNewValue
                    Me.mValueTime = Me.mBackValueTime
                End If
            End If

            ' Runs whether or not a value was restored, because leaving manual mode can change
            ' which range and overtime flags apply.
            Me.checkRangeAndOverTime()

            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail("{D9BA9E21-8DAB-4B68-ACE8-D950D24F9C61}",
                                                         "closeManualValueAndCheck", ex)
        End Try
    End Function

    ''' <summary>
    ''' Removes the manual flag with the status event enabled.
    ''' </summary>
    Protected Function closeManualStatusInner() As SuccessFailResult
        If Me.mDisposed Then
            Return SuccessFailResult.mDoNothingResult
        End If

        ' Without the manual flag it returns DoNothing and raises nothing.
        If Me.notContainStatus(EMDataStatus.manualValue) Then Return SuccessFailResult.mDoNothingResult

        Return removeStatus(EMDataStatus.manualValue, False)
    End Function

    Public Function closeManualValueOnly() As SuccessFailResult
        Return Me.closeManualStatusInner
    End Function

#End Region


    Private Function IDataStatusManage_setManualValue(ByRef pValueField As Decimal?, pNewValue As Decimal,
                                                      Optional pManualInfo As String = "") As ISuccessFailResult Implements IDataStatusManage.setManualValue
        Return Me.setManualValue(pValueField, pNewValue, pManualInfo)
    End Function

    ''' <summary>
    ''' Manual entry: overtime is set to zero (manual values do not go stale), the manual flag is
    ''' applied with pManualInfo, and the value is stored and written to pValueField. The return is
    ''' success even when the value was unchanged.
    ''' </summary>
    Public Function setManualValue(ByRef pValueField As Decimal?, pNewValue As Decimal,
                                   Optional pManualInfo As String = "") As SuccessFailResult

        If Me.mDisposed Then
            Return SuccessFailResult.mDoNothingResult
        End If

        Dim vOldStatus As EMDataStatus = Me.mValueStatus

        Me.mOvertimeSecond = 0
        'first ,write the info and value.
        Me.applyMultiSourceStatus(EMDataStatus.manualValue, pManualInfo)

        ' applyMultiSourceStatus has already raised a status event on success; this comparison
        ' raises one more when the word differs from the one captured before.
        If vOldStatus <> Me.mValueStatus Then
            Me.raiseEventStatusChanged()
        End If

        ' pValueField receives the converted value; eValueChanged is raised only when the stored
        ' value actually changed.
        If Me.innerSetValue(pValueField, pNewValue).mResult = EMSuccessFail.resultSuccess Then
            Me.raiseEventsValueChanged()
        End If

        Return SuccessFailResult.mSuccessResult
    End Function


    Public Function IDataStatusManage_setProgress(pProgress As EMDataProgress, pMsg As String) As ISuccessFailResult _
            Implements IDataStatusManage.setProgress

        Return Me.setProgress(pProgress, pMsg)
    End Function

    ''' <summary>
    ''' Stores the progress and its message with no event; they surface through getStatusString and
    ''' serialization.
    ''' </summary>
    Public Function setProgress(pProgress As EMDataProgress, pMsg As String) As SuccessFailResult
        Me.mDataProgress = pProgress
        Me.mProgressMsg = pMsg
        Return SuccessFailResult.mSuccess
    End Function

    Public Function IDataStatusManage_endProgress(pProgress As EMDataProgress, pMsg As String) As ISuccessFailResult _
            Implements IDataStatusManage.endProgress

        Return Me.endProgress(pProgress, pMsg)
    End Function

    ''' <summary>
    ''' Accepts only the error and stop states; any other progress value returns DoNothing and
    ''' leaves the current progress as it is.
    ''' </summary>
    Public Function endProgress(pProgress As EMDataProgress, pMsg As String) As SuccessFailResult
        Select Case pProgress
            Case EMDataProgress.dpError, EMDataProgress.dpStop

            Case Else
                Return SuccessFailResult.mDoNothing
        End Select

        Me.mDataProgress = pProgress
        Me.mProgressMsg = pMsg

        Return SuccessFailResult.mSuccess
    End Function

    Public Function IDataStatusManage_clearProgress() As ISuccessFailResult Implements IDataStatusManage.clearProgress
        Return Me.clearProgress()
    End Function

    ''' <summary>
    ''' Resets to dpNothing with an empty message, which drops the progress part from
    ''' getStatusString.
    ''' </summary>
    Public Function clearProgress() As SuccessFailResult
        mDataProgress = EMDataProgress.dpNothing
        mProgressMsg = String.Empty
        Return SuccessFailResult.mSuccess
    End Function


    ''' <summary>
    ''' Limits and overtime for the bound field; any of fSafeMin, fMin, fSafeMax, fMax and fOverTime
    ''' may be empty, and an empty one is simply skipped by checkRangeAndOverTimeInner.
    ''' </summary>
    Private _RangAndOverTime As IETRangConfig

#Region "influence by others:set getValueStatus and getValue"

    Public Sub bindDataFieldRangAndOvertime(pDataObject As EntityNotifyableBase,
                                            pFieldPropertyInfo As PropertyInfo, pRangAndOverTime As IETRangConfig)

        If Me.disposedValue Then Return

        ' The result of the field binding is not checked, so the range configuration is bound even
        ' when the entity or property argument was Nothing.
        Me.bindObjectAndField(pDataObject, pFieldPropertyInfo)
        Me.bindRangAndOvertime(pRangAndOverTime)
    End Sub

    ''' <summary>
    ''' Binds the limits and runs a check at once, so flags match the current value without waiting
    ''' for the next timer minute.
    ''' </summary>
    Public Sub bindRangAndOvertime(pRangAndOverTime As IETRangConfig)
        If Me.disposedValue Then Return

        Me._RangAndOverTime = pRangAndOverTime
        If Me._RangAndOverTime IsNot Nothing Then
            ' A manual value keeps the overtime it set itself; only otherwise does the configured
            ' overtime replace it.
            If Me._RangAndOverTime.fOverTime.HasValue AndAlso Me.notContainStatus(EMDataStatus.manualValue) Then
                Me.mOvertimeSecond = Me._RangAndOverTime.fOverTime.GetValueOrDefault(0)
            End If
        End If
        Me.checkRangeAndOverTime()
    End Sub

    ''' <summary>
    ''' Timer callback (the sender and args are not used). A failed check is posted to the host's
    ''' message center as a critical message; that handler reaches the message center through _Host.
    ''' </summary>
    Protected Sub checkRangeAndOverTime(sender As Object, e As EventArgs)

        Me.checkRangeAndOverTimeInner.resultNext(Nothing,
                                                 Sub(p1)
                                                     _Host.mHostBasics.getMessageCenter.addAutoReductionMessage(
                                                         p1.mInfo, EMMessageStatus.msCritical, 30)
                                                 End Sub, EMNothingAs.emIgnore)

    End Sub

    ''' <summary>
    ''' Direct form of the timer callback, used after every value push, after closing manual mode
    ''' and after binding limits.
    ''' </summary>
    Protected Sub checkRangeAndOverTime()
        Me.checkRangeAndOverTimeInner.resultNext(Nothing,
                                                 Sub(p1)
                                                     _Host.mHostBasics.getMessageCenter.addAutoReductionMessage(
                                                         p1.mInfo, EMMessageStatus.msCritical, 30)
                                                 End Sub, EMNothingAs.emIgnore)
    End Sub

    ''' <summary>
    ''' Returns DoNothing when disposed, when the system configuration is not confirmed, or when no
    ''' range config, entity or property is bound; in the last cases the overtime part has still
    ''' run.
    ''' </summary>
    Protected Function checkRangeAndOverTimeInner() As SuccessFailResult
        If Me.disposedValue Then Return SuccessFailResult.mDoNothing
        If Not Me._SystemConfigOK Then Return SuccessFailResult.mDoNothing

        ' Captured before any change so a single status event can be raised in the Finally block,
        ' instead of one per flag.
        Dim oldStatus As EMDataStatus = Me.mValueStatus

        Try

            Dim ret As SuccessFailResult = SuccessFailResult.mDoNothing
            ' Mutes onStatusChanged while the flags below are applied and removed; the Finally
            ' block turns it back on even when an exception occurs.
            Me._disableStatusChangedEvent = True


            ' Overtime example: mOvertimeSecond = 300 and a value time 6 minutes ago give 360 s >
            ' 300, so the overtime flag is applied with its default message; at 4 minutes it is
            ' removed.
            If Me.mOvertimeSecond > 0 AndAlso Me.mValueTime.HasValue Then
                Dim subTimeSpan As TimeSpan = DateTime.Now.Subtract(Me.mValueTime.Value)
                If subTimeSpan.TotalSeconds > Me.mOvertimeSecond Then
                    Me.applySingleStatusSecond(EMDataStatus.overtime, Nothing).throwIfFalse()
                Else
                    Me.removeStatus(EMDataStatus.overtime, False).throwIfFalse()
                End If
            Else
                ' With overtime disabled or no value time, a leftover overtime flag is cleared.
                If Me.containStatus(EMDataStatus.overtime) Then
                    Me.removeStatus(EMDataStatus.overtime, False).throwIfFalse()
                End If
            End If


            ' Early returns still pass through the Finally block, so an overtime change made above
            ' is still announced.
            If Me._RangAndOverTime Is Nothing Then Return ret
            If Me._DataObject Is Nothing OrElse Me._ValuePropertyInfo Is Nothing Then Return ret

            ' The value tested is the one in the entity property, not mValue; the two can differ
            ' when the entity was changed directly.
            Dim objVlue = Me._ValuePropertyInfo.GetValue(Me._DataObject, Nothing)
            ' Microsoft.VisualBasic.IsNumeric decides; an empty or non-numeric property leaves all
            ' range flags unchanged.
            If objVlue Is Nothing OrElse Not IsNumeric(objVlue) Then Return ret

            Dim nValue As Decimal = Convert.ToDecimal(objVlue)

            ' Four independent tests in a fixed order: safe minimum, minimum, safe maximum,
            ' maximum. applySingleStatusSecond clears rangeAlarmStatusSum before adding a flag not
            ' yet held, so when two limits are crossed together and both flags are in that mask,
            ' the later test's flag is the one left. Example: fSafeMin 10 and value 9.5 apply the
            ' safe-minimum message; value 10 removes it.
            If Me._RangAndOverTime.fSafeMin.HasValue Then
                If nValue < Me._RangAndOverTime.fSafeMin.Value Then
                    Me.applySingleStatusSecond(EMDataStatus.la, My.Resources.RSDataStatus.rLowerThenSafeMin).throwIfFalse()
                Else
                    ' Removal passes pNotRaiseEvent True; the single event is raised in the
                    ' Finally block.
                    Me.removeStatus(EMDataStatus.la, True).throwIfFalse()
                End If
            End If
            If Me._RangAndOverTime.fMin.HasValue Then
                If nValue < Me._RangAndOverTime.fMin.Value Then
                    Me.applySingleStatusSecond(EMDataStatus.ll, My.Resources.RSDataStatus.rLowerThenMin).throwIfFalse()
                Else
                    Me.removeStatus(EMDataStatus.ll, True).throwIfFalse()
                End If
            End If
            If Me._RangAndOverTime.fSafeMax.HasValue Then
                If nValue > Me._RangAndOverTime.fSafeMax.Value Then
                    Me.applySingleStatusSecond(EMDataStatus.ha, My.Resources.RSDataStatus.rExceedsSafeMax).throwIfFalse()
                Else
                    Me.removeStatus(EMDataStatus.ha, True).throwIfFalse()
                End If
            End If
            If Me._RangAndOverTime.fMax.HasValue Then
                If nValue > Me._RangAndOverTime.fMax.Value Then
                    Me.applySingleStatusSecond(EMDataStatus.hh, My.Resources.RSDataStatus.rExceedsMax).throwIfFalse()
                Else
                    Me.removeStatus(EMDataStatus.hh, True).throwIfFalse()
                End If
            End If
            ' Success means the range part ran to its end, whether or not any flag changed.
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail("{EC57A5D3-CF0D-47AB-BE5D-138C76750E3B}", "checkRangeAndOverTime", ex)
        Finally
            Me._disableStatusChangedEvent = False
            ' One event for the whole check, raised only if the status word ended up different
            ' from the snapshot.
            If oldStatus <> Me.mValueStatus Then
                Me.raiseEventStatusChanged()
            End If
        End Try


    End Function

    Public Function setSimpleStatusInfo_setSimpleStatusInfo(pMessage As String) As ISuccessFailResult _
            Implements IDataStatusManage.setSimpleStatusInfo


        Return Me.setSimpleStatusInfo(pMessage)
    End Function

    ''' <summary>
    ''' Just set initial message
    ''' </summary>
    Public Function setSimpleStatusInfo(pMessage As String) As SuccessFailResult
        ' setCommonStatusAndMessage replaces every flag with commonStatus and the given message.
        ' The time is stamped again afterwards, raising eStatusTimeChanged a second time. Simple
        ' mode is left as it is.
        Me.setCommonStatusAndMessage(pMessage)
        mStatusTime = DateTime.Now
        Return SuccessFailResult.mSuccess
    End Function


    Public Function setSimpleStatusInfo_appendSimpleStatusInfo(pMessage As String) As ISuccessFailResult _
            Implements IDataStatusManage.appendSimpleStatusInfo


        Return Me.appendSimpleStatusInfo(pMessage)
    End Function

    ''' <summary>
    ''' if current single have there,then add
    ''' </summary>
    Public Function appendSimpleStatusInfo(pMessage As String) As SuccessFailResult
        ' Appends to the existing commonStatus text. Example: "Filling" plus "Check valve" becomes
        ' "Filling,Check valve"; with no current text, the new message stands alone.
        Dim sOld As String = Me.getSingleStatusString(EMDataStatus.commonStatus, "")
        If String.IsNullOrEmpty(sOld) Then
            Me.setCommonStatusAndMessage(pMessage)
        Else
            Me.setCommonStatusAndMessage(sOld & "," & pMessage)
        End If
        mStatusTime = DateTime.Now
        Return SuccessFailResult.mSuccess
    End Function

    Public Function IDataStatusManage_setSimpleStatusAndInfo(pMessage As String) As ISuccessFailResult _
            Implements IDataStatusManage.setSimpleStatusAndInfo

        Return Me.setSimpleStatusAndInfo(pMessage)
    End Function

    ''' <summary>
    ''' Just set initial message
    ''' </summary>
    Public Function setSimpleStatusAndInfo(pMessage As String) As SuccessFailResult
        ' Same as setSimpleStatusInfo but also switches getStatusString to the compact layout.
        Me.mSimpleMode = True
        Me.setCommonStatusAndMessage(pMessage)
        mStatusTime = DateTime.Now
        Return SuccessFailResult.mSuccess
    End Function

#End Region


#Region "*** detail check status ***"

    ''' <summary>
    ''' True when none of the unavailable or exception-value bits is set; any flag outside those
    ''' groups, alarms included, leaves it true.
    ''' </summary>
    Public Function isEffectiveStatus() As Boolean Implements IDataStatusManage.isEffectiveStatus

        ' notContainStatus with a mask is true only when no bit of the mask is present.
        If notContainStatus(Me.noneffectiveStatusSum) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function isNoneEffectiveStatus() As Boolean Implements IDataStatusManage.isNoneEffectiveStatus

        If containStatus(Me.noneffectiveStatusSum) Then
            Return True
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' Normal means no noneffective flag and no alarm flag, that is, no bit of unNormalStatusSum.
    ''' </summary>
    Public Function isNormalStatus() As Boolean Implements IDataStatusManage.isNormalStatus

        If notContainStatus(Me.unNormalStatusSum) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function isNoneNormalStatus() As Boolean Implements IDataStatusManage.isNoneNormalStatus

        If containStatus(Me.unNormalStatusSum) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Tests a single named flag; like the neighbouring checks, it tests for overlap only.
    ''' </summary>
    Public Function isDisableStatus() As Boolean Implements IDataStatusManage.isDisableStatus

        If containStatus(EMDataStatus.disable) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function isManualStatus() As Boolean Implements IDataStatusManage.isManualStatus

        If containStatus(EMDataStatus.manualValue) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function isFixedStatus() As Boolean Implements IDataStatusManage.isFixedStatus

        If containStatus(EMDataStatus.fixed) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Inverse of containStatus: true when the word shares no bit with pStatus, including when
    ''' pStatus is 0.
    ''' </summary>
    Public Function notContainStatus(pStatus As EMDataStatus) As Boolean Implements IDataStatusManage.notContainStatus
        Return (mValueStatus And pStatus) = 0
    End Function

#End Region


#Region "--- Receive pushed status when system need(int-system) by NOT send request ---"

    ''' <summary>
    ''' Union of the unavailable and exception-value masks; applySingleStatusSecond uses it to
    ''' decide which flags a new noneffective flag displaces, and activeAndSetValue clears it when a
    ''' good value arrives.
    ''' </summary>
    Protected ReadOnly Property noneffectiveStatusSum As EMDataStatus
        Get
            Return Me.unavailableStatusSum Or Me.exceptionValueStatusSum
        End Get
    End Property

    Protected ReadOnly Property unavailableStatusSum As EMDataStatus
        Get
            ' Bits 9, 10, 12, 13 and 29. 2 ^ n yields a Double, and the sum is exact at these
            ' sizes before it is converted to the enum.
            Return CType(2 ^ 9 + 2 ^ 10 + 2 ^ 12 + 2 ^ 13 + 2 ^ 29, EMDataStatus)
        End Get
    End Property

    Protected ReadOnly Property exceptionValueStatusSum As EMDataStatus
        Get
            ' Bits 2, 3, 8 and 11.
            Return CType(2 ^ 2 + 2 ^ 3 + 2 ^ 8 + 2 ^ 11, EMDataStatus)
        End Get
    End Property

    Protected ReadOnly Property unNormalStatusSum As EMDataStatus
        Get
            ' Noneffective bits plus the alarm bits (4 to 7, 15 and 18).
            Return Me.noneffectiveStatusSum Or Me.alarmStatusSum
        End Get
    End Property

    Protected ReadOnly Property rangeAlarmStatusSum As EMDataStatus
        Get
            ' Bits 4 to 7: the mask that checkRangeAndOverTimeInner's limit flags compete in, and
            ' the one removeRangeAlarmStatus clears.
            Return CType(2 ^ 4 + 2 ^ 5 + 2 ^ 6 + 2 ^ 7, EMDataStatus)
        End Get
    End Property

    Protected ReadOnly Property multiSourceStatusSum As EMDataStatus
        Get
            ' Bits 1, 14 and 28. Applying a flag from this group first clears both the
            ' noneffective and the multi-source groups.
            Return CType(2 ^ 1 + 2 ^ 14 + 2 ^ 28, EMDataStatus)
        End Get
    End Property

    Public Function IDataStatusManage_removeUnnormalStatus(Optional pNotRaiseEvent As Boolean = False) As ISuccessFailResult Implements IDataStatusManage.removeUnnormalStatus
        Return Me.removeUnnormalStatus(pNotRaiseEvent)
    End Function

    ''' <summary>
    ''' Clears every noneffective and alarm bit with their messages. The status event is raised only
    ''' when something was removed and pNotRaiseEvent is False.
    ''' </summary>
    Public Function removeUnnormalStatus(Optional pNotRaiseEvent As Boolean = False) As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothing

        Me._OldStatus = Me.mValueStatus
        Dim retInner As SuccessFailResult = SuccessFailResult.mDoNothing

        Return Me.removeStatusSecond(Me.unNormalStatusSum).trueNext(Sub(p) If Not pNotRaiseEvent Then Me.raiseEventStatusChanged())
    End Function

    ''' <summary>
    ''' As removeUnnormalStatus; when something was removed, the common status is added with
    ''' pResetInfo as its message (the gauges call it with their "normal" text).
    ''' </summary>
    Public Function removeUnnormalStatus(pResetInfo As String, Optional pNotRaiseEvent As Boolean = False) As SuccessFailResult
        Dim lResult As SuccessFailResult = Me.removeUnnormalStatus(pNotRaiseEvent)
        If lResult.isTrue Then Me.addMultiStatus(EMDataStatus.commonStatus, pNotRaiseEvent, pResetInfo)
        Return lResult
    End Function

    Public Function IDataStatusManage_removeRangeAlarmStatus(Optional pNotRaiseEvent As Boolean = False) As ISuccessFailResult Implements IDataStatusManage.removeRangeAlarmStatus
        Return Me.removeRangeAlarmStatus(pNotRaiseEvent)
    End Function

    ''' <summary>
    ''' Clears only bits 4 to 7; alarm bits 15 and 18 of alarmStatusSum stay.
    ''' </summary>
    Public Function removeRangeAlarmStatus(Optional pNotRaiseEvent As Boolean = False) As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothing

        Me._OldStatus = Me.mValueStatus
        Return Me.removeStatusSecond(Me.rangeAlarmStatusSum).trueNext(
            Sub(p) If Not pNotRaiseEvent Then Me.raiseEventStatusChanged())
    End Function


    ''' <summary>
    ''' setStatus runs while this write lock is held and takes it again recursively, so
    ''' eStatusChanged handlers run with the write lock held. If the lock is not obtained within
    ''' 3000 ms, nothing changes and no error is reported.
    ''' </summary>
    Public Sub setCommonStatusAndMessage(Optional pMessage As String = "") Implements IDataStatusManage.setCommonStatusAndMessage
        If Me.mDisposed Then
            Return

        End If

        Me.mRWLock.tryEnterWriteLock(3000).trueNext(
            Sub(p)
                Me.setStatus(EMDataStatus.commonStatus, pMessage)
            End Sub).trueNext(Sub(p) Me.mRWLock.exitWriteLock())
    End Sub

    ''' <summary>
    ''' 1.Remove all multi-status,2. add it
    ''' </summary>
    Public Function IDataStatusManage_setStatus(pStatus As EMDataStatus, Optional pMessage As String = "") As ISuccessFailResult _
                      Implements IDataStatusManage.setStatus
        Return Me.setStatus(pStatus, pMessage)
    End Function

    ''' <summary>
    ''' No effect else status such as value,time.
    ''' </summary>
    Public Function setStatus(pStatus As EMDataStatus, Optional pMessage As String = "") As SuccessFailResult
        ' Snapshot for the comparison at the end and for later onStatusChanged(True) calls.
        Me._OldStatus = Me.mValueStatus

        ' Replaces the whole word: an instance that was fixed and overtime becomes just pStatus,
        ' and every old message is cleared below.
        Me.mValueStatus = pStatus
        ' Goes through the wrapper, so eStatusTimeChanged is raised.
        Me.mStatusTime = DateTime.Now

        Try
            mRWLock.tryEnterWriteLock(3000).throwIfFalse()
            Try
                If Me._StatusInfoList Is Nothing Then
                    Me._StatusInfoList = New Dictionary(Of EMDataStatus, String)
                Else
                    Me._StatusInfoList.Clear()
                End If
            Finally
                mRWLock.exitWriteLock()
            End Try
        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail(ex)
        End Try


        ' setStatusInfoInternal stores pMessage for each enum member contained in pStatus; an
        ' empty string is stored as is, and only Nothing selects the default text. Success with
        ' one event if messages were added or changed or the word changed; otherwise DoNothing.
        If Me.setStatusInfoInternal(pStatus, pMessage).isTrue OrElse Me._OldStatus <> Me.mValueStatus Then
            Me.raiseEventStatusChanged()
            Return SuccessFailResult.mSuccessResult
        End If

        Return SuccessFailResult.mDoNothingResult
    End Function


    ''' <summary>
    '''  Just add
    ''' </summary>
    Protected Function initStatus(pStatus As EMDataStatus, Optional pMessage As String = "") As SuccessFailResult
        ' Adds bits without clearing others and stamps H only when something new was added; unlike
        ' the apply methods, no competing group is removed and no event is raised.
        Me._OldStatus = Me.mValueStatus

        ' Add it
        If (Me.mValueStatus And pStatus) = 0 Then
            Me.mValueStatus = Me.mValueStatus Or pStatus
            Me.H = DateTime.Now
        End If


        Return Me.setStatusInfoInternal(pStatus, pMessage)
    End Function

    <Obsolete("Replaced by apply*Status()")>
    Public Function trySetStatus(pStatus As EMDataStatus, Optional pMessage As String = "") As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothingResult

        ' A manual instance accepts only fixed or manual itself; anything else is ignored with
        ' DoNothing, so automatic updates cannot overwrite a manual status.
        If Me.isManualStatus AndAlso Not Me.isHighLevelStatus(pStatus) Then
            'Not allow to update status for auto progress,where status is manual mode
            Return SuccessFailResult.mDoNothingResult
        Else
            Return setStatus(pStatus, pMessage)
        End If
    End Function
#End Region


#Region "--- Receive pushed status when system need(other models) by NOT send request ---"

    ''' <summary>
    ''' ['unavailable]
    ''' eg:dsDisable,dsAutoValue, ,dsAction, ...
    ''' </summary>
    Public Function IDataStatusManage_applyUnavailableStatus(pStatus As EMDataStatus, Optional pMessage As String = "") As ISuccessFailResult _
            Implements IDataStatusManage.applyUnavailableStatus

        Return Me.applyUnavailableStatus(pStatus, pMessage)
    End Function

    ''' <summary>
    ''' Accepts pStatus only if it overlaps the unavailable mask; applySingleStatus then requires it
    ''' to be a single flag. applySingleStatus already calls onStatusChanged on success, and
    ''' raiseEventStatusChanged is called again here.
    ''' </summary>
    Public Function applyUnavailableStatus(pStatus As EMDataStatus, Optional pMessage As String = "") As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothing

        If (pStatus And Me.unavailableStatusSum) > 0 Then
            Return applySingleStatus(pStatus, pMessage).trueNext(Sub(p) Me.raiseEventStatusChanged())
        Else
            Return SuccessFailResult.mDoNothing
        End If
    End Function


    Public Function IDataStatusManage_applyExceptionValueStatus(Optional pMessage As String = "") As ISuccessFailResult _
            Implements IDataStatusManage.applyExceptionValueStatus

        Return Me.applyExceptionValueStatus(pMessage)
    End Function

    Public Function applyExceptionValueStatus(Optional pMessage As String = "") _
        As SuccessFailResult
        ' The parameterless form applies the plain exceptionValue flag.
        Return Me.applyExceptionValueStatus(EMDataStatus.exceptionValue, pMessage)
    End Function

    Public Function IDataStatusManage_applyExceptionValueStatus(pStatus As EMDataStatus,
                                                                Optional pMessage As String = "") _
        As ISuccessFailResult Implements IDataStatusManage.applyExceptionValueStatus

        Return Me.applyExceptionValueStatus(pStatus, pMessage)
    End Function

    ''' <summary>
    ''' ['exceptionValue] 
    ''' eg:dsNullValue, dsCommValue, dsExceptionValue, dsLockedValue
    ''' </summary>
    Public Function applyExceptionValueStatus(pStatus As EMDataStatus,
                                              Optional pMessage As String = "") As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothing

        ' Same pattern as applyUnavailableStatus, gated by the exception-value mask (bits 2, 3, 8
        ' and 11).
        If (pStatus And Me.exceptionValueStatusSum) > 0 Then
            Return applySingleStatus(pStatus, pMessage).trueNext(Sub(p) Me.raiseEventStatusChanged())
        Else
            Return SuccessFailResult.mDoNothing
        End If
    End Function


    Public Function IDataStatusManage_applyAlarmStatus(pStatus As EMDataStatus, Optional pMessage As String = "") As ISuccessFailResult _
                      Implements IDataStatusManage.applyAlarmStatus

        Return Me.applyAlarmStatus(pStatus, pMessage)
    End Function

    ''' <summary>
    ''' ['alarm] 
    ''' eg:dsSafeMin, dsMin, dsSafeMax, dsMax
    ''' </summary>
    Public Function applyAlarmStatus(pStatus As EMDataStatus, Optional pMessage As String = "") _
        As SuccessFailResult

        If Me.mDisposed Then Return SuccessFailResult.mDoNothingResult

        ' Gated by alarmStatusSum, so bits 15 and 18 are accepted here although the clearing in
        ' applySingleStatusSecond only knows the range group 4 to 7.
        If (pStatus And Me.alarmStatusSum) > 0 Then
            Return applySingleStatus(pStatus, pMessage).trueNext(Sub(p) Me.raiseEventStatusChanged())
        Else
            Return SuccessFailResult.mDoNothingResult
        End If

    End Function

    Private Function IDataStatusManage_applyManualStatus(Optional pMessage As String = "") As ISuccessFailResult _
        Implements IDataStatusManage.applyManualStatus

        ' Manual status is applied through the multi-source path, so the manual flag must lie
        ' within multiSourceStatusSum to be accepted.
        Return Me.applyMultiSourceStatus(EMDataStatus.manualValue, pMessage)
    End Function

    Public Function IDataStatusManage_applyMultiSourceStatus(pStatus As EMDataStatus, Optional pMessage As String = "") _
        As ISuccessFailResult _
        Implements IDataStatusManage.applyMultiSourceStatus

        Return Me.applyMultiSourceStatus(pStatus, pMessage)
    End Function

    ''' <summary>
    ''' eg:dsManualValue, dsUnmatchedException
    ''' </summary>
    Public Function applyMultiSourceStatus(pStatus As EMDataStatus, Optional pMessage As String = "") _
        As SuccessFailResult

        If Me.mDisposed Then Return SuccessFailResult.mDoNothingResult

        ' Gate on the multi-source mask; flags outside it return DoNothing without change.
        If (pStatus And Me.multiSourceStatusSum) > 0 Then
            Return applySingleStatus(pStatus, pMessage).trueNext(Sub(p) Me.raiseEventStatusChanged())
        Else
            Return SuccessFailResult.mDoNothingResult
        End If
    End Function


    ''' <summary>
    ''' Exact comparison: a value combining manualValue with another bit is not high level.
    ''' </summary>
    Public Function isHighLevelStatus(pStatus As EMDataStatus) As Boolean Implements IDataStatusManage.isHighLevelStatus

        ' trySetStatus uses this to let only these two statuses override a manual instance.
        If pStatus = EMDataStatus.manualValue OrElse pStatus = EMDataStatus.fixed Then
            Return True
        Else
            Return False
        End If

    End Function

#Region "Apply any multiSingleStatus(basic)"


    ''' <summary>
    ''' !!!Dagerous!! when problem ,check the dataobject it's instream!!eg:certain row state?
    ''' </summary>
    Public Function IDataStatusManage_addMultiStatus(pAddStatus As EMDataStatus, pNotRaiseEvent As Boolean,
                                                     Optional pStatusString As String = Nothing) As ISuccessFailResult Implements IDataStatusManage.addMultiStatus

        Return Me.addMultiStatus(pAddStatus, pNotRaiseEvent, pStatusString)
    End Function

    ''' <summary>
    ''' Splits pAddStatus into enum members and applies each with the same message. Each call may
    ''' clear its competing group, so of two absent flags from the range mask only the
    ''' later-declared one survives. Per-flag results are ignored; the outcome is judged by whether
    ''' the word changed.
    ''' </summary>
    Public Function addMultiStatus(pAddStatus As EMDataStatus, pNotRaiseEvent As Boolean,
                                   Optional pStatusString As String = Nothing) As SuccessFailResult

        If Me.disposedValue Then
            Return SuccessFailResult.mDoNothingResult

        End If

        Me._OldStatus = Me.mValueStatus

        Dim sSingleStatus As EMDataStatus
        ' Members are visited in declaration order, which fixes which competing flag wins.
        For Each fi As FieldInfo In GetType(EMDataStatus).GetFields
            If fi.FieldType Is GetType(EMDataStatus) Then
                sSingleStatus = CType(fi.GetValue(GetType(EMDataStatus)), EMDataStatus)
                If (sSingleStatus And pAddStatus) > 0 Then
                    Me.applySingleStatusSecond(sSingleStatus, pStatusString)
                End If
            End If
        Next

        ' An unchanged word yields DoNothing even if messages were rewritten.
        If Me._OldStatus = Me.mValueStatus Then Return SuccessFailResult.mDoNothingResult

        If Not pNotRaiseEvent Then
            Me.raiseEventStatusChanged()
        End If
        Return SuccessFailResult.mSuccessResult
    End Function

    Public Function IDataStatusManage_addMultiStatus(pAddStatus As EMDataStatus,
                                                     Optional pStatusString As String = Nothing) As ISuccessFailResult Implements IDataStatusManage.addMultiStatus
        Return Me.addMultiStatus(pAddStatus, pStatusString)
    End Function

    Public Function addMultiStatus(pAddStatus As EMDataStatus, Optional pStatusString As String = Nothing) As SuccessFailResult
        Return Me.addMultiStatus(pAddStatus, False, pStatusString)
    End Function

    Public Function IDataStatusManage_applySingleStatus(pAddSingleStatus As EMDataStatus, Optional pStatusString As String = Nothing) As ISuccessFailResult Implements IDataStatusManage.applySingleStatus
        Return Me.applySingleStatus(pAddSingleStatus, pStatusString)
    End Function

    ''' <summary>
    ''' Rejects values that overlap more than one enum member before applying; a value overlapping
    ''' none (0, for instance) passes and is applied as is.
    ''' </summary>
    Public Function applySingleStatus(pAddSingleStatus As EMDataStatus,
                                      Optional pStatusString As String = Nothing) As SuccessFailResult
        If Me.disposedValue Then Return SuccessFailResult.mDoNothingResult
        Me._OldStatus = Me.mValueStatus

        ' The No result from isSingleStatus is converted and returned with its explanatory text.
        Dim resultSingle As YesNoResult = Me.isSingleStatus(pAddSingleStatus)
        If resultSingle.isYes Then
            Return Me.applySingleStatusSecond(pAddSingleStatus, pStatusString).trueNext(
                   Sub(p) Me.onStatusChanged(False))
        Else
            Return resultSingle.toSuccessFailResult()
        End If


    End Function

    ''' <summary>
    ''' Counts enum members sharing a bit with pStatus and stops at the second one. A combined
    ''' member counts too, so a single bit that is also part of a declared combination is reported
    ''' as not single.
    ''' </summary>
    Protected Function isSingleStatus(pStatus As EMDataStatus) As YesNoResult
        Dim nCount As Integer = 0

        Dim nStatus As EMDataStatus
        For Each fi As FieldInfo In GetType(EMDataStatus).GetFields
            If fi.FieldType Is GetType(EMDataStatus) Then
                nStatus = CType(fi.GetValue(GetType(EMDataStatus)), EMDataStatus)
                If (nStatus And pStatus) > 0 Then
                    nCount += 1
                    If nCount > 1 Then
                        Return YesNoResult.createNo(String.Format("Status [{0}] is not single status", pStatus))
                    End If
                End If
            End If
        Next

        Return YesNoResult.mYes
    End Function


    Protected Function applySingleStatusSecond(pAddSingleStatus As EMDataStatus,
                                               Optional pStatusString As String = Nothing) As SuccessFailResult

        ' Decides what a new flag displaces. A flag already present only gets its message updated;
        ' an absent flag first clears the group it belongs to, then is added with its message by
        ' applySingleStatusThird.
        Try
            If Me.containStatus(pAddSingleStatus) Then
                ' An empty message never overwrites, and the comparison ignores case, so "HIGH"
                ' does not replace "high".
                If Not String.IsNullOrEmpty(pStatusString) AndAlso
                   String.Compare(Me.getSingleStatusString(pAddSingleStatus, ""), pStatusString, True) <> 0 Then
                    Return applySingleStatusThird(pAddSingleStatus, pStatusString)
                Else
                    Return SuccessFailResult.mSuccess
                End If
            Else
                ' commonStatus goes through setStatus, which replaces every other flag and raises
                ' its own status event, subject to _disableStatusChangedEvent.
                If (pAddSingleStatus And EMDataStatus.commonStatus) > 0 Then
                    Me.setStatus(EMDataStatus.commonStatus, pStatusString)
                ElseIf (pAddSingleStatus And Me.noneffectiveStatusSum) > 0 Then
                    Me.removeStatusSecond(Me.noneffectiveStatusSum Or EMDataStatus.commonStatus) 'clear
                ElseIf (pAddSingleStatus And Me.rangeAlarmStatusSum) > 0 Then
                    Me.removeStatusSecond(Me.rangeAlarmStatusSum) 'clear
                ElseIf (pAddSingleStatus And Me.multiSourceStatusSum) > 0 Then
                    Me.removeStatusSecond(Me.noneffectiveStatusSum)
                    Me.removeStatusSecond(Me.multiSourceStatusSum)
                End If
                ' The removals above do not raise events; callers raise them.
                Return applySingleStatusThird(pAddSingleStatus, pStatusString)
            End If
        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail(ex)
        End Try
    End Function

    ''' <summary>
    ''' Lowest level of adding a flag: sets the bit (stamping H directly, without an event) and
    ''' stores the message. The result reports only the dictionary: Success when an entry was added
    ''' or its text changed, DoNothing when the same text was already there.
    ''' </summary>
    Private Function applySingleStatusThird(pAddSingleStatus As EMDataStatus,
                                           Optional pStatusString As String = Nothing) As SuccessFailResult
        ' Empty or Nothing becomes the library default message for this flag, so stored messages
        ' are not blank on this path.
        If String.IsNullOrEmpty(pStatusString) Then
            pStatusString = DataStatusAssist.getSingleStatusDefaultMessage(pAddSingleStatus)
        End If

        If (Me.mValueStatus And pAddSingleStatus) = 0 Then
            Me.mValueStatus = Me.mValueStatus Or pAddSingleStatus
            Me.H = DateTime.Now
        End If

        Try
            Me.mRWLock.tryEnterWriteLock(3000).throwIfFalse()
            Try

                ' Exact, case-sensitive comparison here, unlike the case-insensitive one in
                ' applySingleStatusSecond.
                If Me._StatusInfoList.ContainsKey(pAddSingleStatus) Then
                    If Me._StatusInfoList(pAddSingleStatus) = pStatusString Then
                        'do nothing
                    Else
                        Me._StatusInfoList(pAddSingleStatus) = pStatusString
                        Return SuccessFailResult.mSuccess
                    End If
                Else
                    Me._StatusInfoList.Add(pAddSingleStatus, pStatusString)
                    Return SuccessFailResult.mSuccess
                End If

            Finally
                mRWLock.exitWriteLock()
            End Try
        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail(ex)
        End Try
        ' Reached when the message was already identical; the Return inside the Try branches skips
        ' it in the other cases.
        Return SuccessFailResult.mDoNothing
    End Function

#End Region

    ''' <summary>
    ''' if _statusInfoList doess't contains pStatus then add to it.
    ''' </summary>
    ''' <param name="pSetStatus">Only need single status</param>
    Private Function setStatusInfoInternal(pSetStatus As EMDataStatus,
                                           Optional pStatusString As String = "") As SuccessFailResult
        ' For every enum member overlapping pSetStatus, it stores pStatusString, or the default
        ' text when pStatusString is Nothing. An empty string is stored as is. It does not touch
        ' mValueStatus; callers set the bits.
        Dim fields() As FieldInfo = GetType(EMDataStatus).GetFields
        Dim vStauts As EMDataStatus
        Dim bAdded As Boolean = False
        Dim bChanged As Boolean = False


        Try
            mRWLock.tryEnterWriteLock(3000).throwIfFalse()
            Try

                For Each fi As FieldInfo In fields
                    If fi.FieldType Is GetType(EMDataStatus) Then
                        vStauts = CType(fi.GetValue(GetType(EMDataStatus)), EMDataStatus)
                        ' A combined pSetStatus gives one entry per matching member, all with the
                        ' same text.
                        If (vStauts And pSetStatus) > 0 Then
                            If Me._StatusInfoList.ContainsKey(vStauts) Then
                                Dim sOldMessage As String = Me._StatusInfoList(vStauts)
                                ' Nothing resets an existing entry to the default text; that
                                ' counts as a change only if the old text differed, ignoring case.
                                If pStatusString Is Nothing Then
                                    'case: no message : change back to default message. because already contains it.
                                    Me._StatusInfoList(vStauts) = DataStatusAssist.getSingleStatusDefaultMessage(vStauts)
                                Else
                                    Me._StatusInfoList(vStauts) = pStatusString
                                End If

                                ' A case-only difference does not count as a change.
                                If String.Compare(sOldMessage, Me._StatusInfoList(vStauts), True) <> 0 Then bChanged = True
                            Else
                                'not contains:  assign message base on old status. =[pStatusString / default description]

                                If pStatusString Is Nothing Then
                                    Me._StatusInfoList.Add(vStauts, DataStatusAssist.getSingleStatusDefaultMessage(vStauts))
                                Else
                                    Me._StatusInfoList.Add(vStauts, pStatusString)
                                End If
                                bAdded = True
                            End If


                        End If
                    End If
                Next

            Finally
                mRWLock.exitWriteLock()
            End Try

            ' The lock is released before this result is chosen, so callers receive it without
            ' holding the lock.
            If bAdded OrElse bChanged Then
                Return SuccessFailResult.mSuccess
            Else
                Return SuccessFailResult.mDoNothing
            End If

        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail(ex)
        End Try
    End Function

    ''' <summary>
    ''' A manual instance keeps everything it has; otherwise it copies the source completely.
    ''' </summary>
    Public Function copyStatusExceptManual(pSourceStatus As IDataStatusManage) As SuccessFailResult
        If Me.isManualStatus Then Return SuccessFailResult.mDoNothing
        Return Me.copyStatus(pSourceStatus)
    End Function


    ''' <summary>
    ''' Copies the status word, times, caption, action, progress and simple mode field by field,
    ''' marking the result true on any difference, then replaces the message dictionary with a copy
    ''' of the source's. Values are not copied.
    ''' </summary>
    Public Function copyStatus(pSourceStatus As IDataStatusManage) As SuccessFailResult
        If Me.disposedValue Then
            Return SuccessFailResult.mDoNothing
        End If

        If pSourceStatus Is Nothing Then
            Return SuccessFailResult.mDoNothing
        End If

        Dim ret As SuccessFailResult = SuccessFailResult.mDoNothing
        ' Time assignments below go through the wrappers, so eStatusTimeChanged and
        ' eValueTimeChanged fire when a time differs.
        If Me.mValueStatus <> pSourceStatus.mValueStatus Then
            Me.mValueStatus = pSourceStatus.mValueStatus
            ret.setTrue()
        End If

        ' With DateTime? operands, <> gives Nothing when either side is Nothing, so
        ' Nullable.Equals is used and a time is copied whenever the two sides differ.
        If Not Nullable.Equals(Me.mStatusTime, pSourceStatus.mStatusTime) Then
            Me.mStatusTime = pSourceStatus.mStatusTime
            ret.setTrue()
        End If
        If Not Nullable.Equals(Me.mValueTime, pSourceStatus.mValueTime) Then
            Me.mValueTime = pSourceStatus.mValueTime
            ret.setTrue()
        End If

        ' VB string comparison treats Nothing and "" as equal, so switching between them is not
        ' copied or reported.
        If Me.mCaption <> pSourceStatus.mCaption Then
            Me.mCaption = pSourceStatus.mCaption
            ret.setTrue()
        End If
        If Me.mDataAction <> pSourceStatus.mDataAction Then
            Me.mDataAction = pSourceStatus.mDataAction
            ret.setTrue()
        End If
        If Me.mActionMsg <> pSourceStatus.mActionMsg Then
            Me.mActionMsg = pSourceStatus.mActionMsg
            ret.setTrue()
        End If
        If Me.mDataProgress <> pSourceStatus.mDataProgress Then
            Me.mDataProgress = pSourceStatus.mDataProgress
            ret.setTrue()
        End If
        If Me.mProgressMsg <> pSourceStatus.mProgressMsg Then
            Me.mProgressMsg = pSourceStatus.mProgressMsg
            ret.setTrue()
        End If
        If Me.mSimpleMode <> pSourceStatus.mSimpleMode Then
            Me.mSimpleMode = pSourceStatus.mSimpleMode
            ret.setTrue()
        End If

        Try
            Try
                ' The message copy is not part of the change test: identical flags with different
                ' texts still yield DoNothing.
                mRWLock.tryEnterWriteLock(3000).throwIfFalse()
                Me._StatusInfoList.Clear()
                ' The new dictionary is filled from the source's mStatusInfoList getter, which
                ' takes the source's read lock only while the reference is fetched.
                Me._StatusInfoList = New Dictionary(Of EMDataStatus, String)(pSourceStatus.mStatusInfoList)
            Finally
                mRWLock.exitWriteLock()
            End Try
        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail(ex)
        End Try

        ' The closing event compares against the _OldStatus left by an earlier call, since
        ' copyStatus does not take a new snapshot.
        Return ret.trueNext(Sub(p) Me.onStatusChanged(True))

    End Function

    ''' <summary>
    ''' Chosen by overload resolution when the argument is typed DataStatusManage; same manual
    ''' guard.
    ''' </summary>
    Public Function copyStatusExceptManual(pSourceStatus As DataStatusManage) As SuccessFailResult

        If Me.isManualStatus Then Return SuccessFailResult.mDoNothing
        Return Me.copyStatus(pSourceStatus)

    End Function

    ''' <summary>
    ''' First stores the source's value through innerSetValue (raising eValueChanged when it changed
    ''' and writing pOldValue), then copyTo overwrites all copied state, including the value and the
    ''' back value, with the source's.
    ''' </summary>
    Public Function copyFrom(ByRef pOldValue As Decimal?, pStatusManager As DataStatusManage) As SuccessFailResult
        If pStatusManager Is Nothing Then Return SuccessFailResult.createFail(My.Resources.RSDataStatus.rCannotEmptyInheritObject)

        If Me.innerSetValue(pOldValue, pStatusManager.mValue).mResult = EMSuccessFail.resultSuccess Then
            Me.raiseEventsValueChanged()
        End If

        Try
            ' copyTo on the source with Me as target raises value and status events on this
            ' instance a second time.
            pStatusManager.copyTo(Me)

            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail(ex.Message, ex)

        End Try
    End Function

#End Region


#Region "*** Send request and get result ***"


    Public Function IDataStatusManage_removeStatus(pClearStatus As EMDataStatus,
                                                   Optional pNotRaiseEvent As Boolean = False) As ISuccessFailResult Implements IDataStatusManage.removeStatus
        Return Me.removeStatus(pClearStatus, pNotRaiseEvent)
    End Function


    ''' <summary>
    ''' For both simple and detail status library
    ''' </summary>
    Public Function removeStatus(pClearStatus As EMDataStatus,
                                 Optional pNotRaiseEvent As Boolean = False) As SuccessFailResult

        ' Accepts a combined mask. Messages for every matching enum member are removed, even if
        ' their bit was not set.
        If Me.mDisposed Then Return SuccessFailResult.mDoNothing
        Me._OldStatus = Me.mValueStatus

        Me.removeStatusSecond(pClearStatus)

        ' Success only when the word lost at least one bit; that alone decides whether an event
        ' may be raised.
        If Me._OldStatus = Me.mValueStatus Then
            Return SuccessFailResult.mDoNothing
        End If

        If Not pNotRaiseEvent Then
            Me.raiseEventStatusChanged()
        End If
        Return SuccessFailResult.mSuccess
    End Function

    ''' <summary>
    ''' Remove out of all structure except value.
    ''' </summary>
    Private Function removeStatusSecond(pClearStatus As EMDataStatus) As SuccessFailResult
        ' The dictionary part runs under the write lock; a lock timeout returns an exception
        ' result before any bit is cleared.
        If Me._StatusInfoList IsNot Nothing Then

            Try
                Me.mRWLock.tryEnterWriteLock(3000).throwIfFalse()
                Try

                    Dim sSingleStatus As EMDataStatus
                    ' Removing a combined member's entry happens when any of its bits is in
                    ' pClearStatus.
                    For Each fi As FieldInfo In GetType(EMDataStatus).GetFields
                        If fi.FieldType Is GetType(EMDataStatus) Then
                            sSingleStatus = CType(fi.GetValue(GetType(EMDataStatus)), EMDataStatus)
                            If (sSingleStatus And pClearStatus) > 0 Then
                                If Me._StatusInfoList.ContainsKey(sSingleStatus) Then
                                    Me._StatusInfoList.Remove(sSingleStatus)
                                End If
                            End If
                        End If
                    Next

                Finally
                    Me.mRWLock.exitWriteLock()
                End Try
            Catch ex As Exception
                Return SuccessFailResult.createExceptionFail(ex)
            End Try
        End If

        Dim vOldStatus As EMDataStatus = Me.mValueStatus
        ' And Not clears exactly the requested bits and keeps the rest.
        Me.mValueStatus = Me.mValueStatus And (Not pClearStatus)
        ' H is stamped even when nothing was cleared, without an event.
        Me.H = DateTime.Now
        If vOldStatus = Me.mValueStatus Then
            Return SuccessFailResult.mDoNothing
        Else
            Return SuccessFailResult.mSuccess
        End If
    End Function


    Public Function IDataStatusManage_removeAllStatus(Optional pNotRaiseEvent As Boolean = False) As ISuccessFailResult Implements IDataStatusManage.removeAllStatus
        Return Me.removeAllStatus(pNotRaiseEvent)
    End Function

    ''' <summary>
    ''' Zeroes the word and clears the messages. A status event is raised when the word was not
    ''' already zero and pNotRaiseEvent is False.
    ''' </summary>
    Public Function removeAllStatus(Optional pNotRaiseEvent As Boolean = False) As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothing

        Me._OldStatus = Me.mValueStatus
        ' The word is cleared before the lock attempt, so on a lock timeout the word is empty
        ' while the old messages remain.
        Me.mValueStatus = 0

        Me.mRWLock.tryEnterWriteLock(3000).trueNext(Sub(p)
                                                        If Me._StatusInfoList IsNot Nothing Then
                                                            Me._StatusInfoList.Clear()
                                                        End If
                                                    End Sub).trueNext(Sub(p) Me.mRWLock.exitWriteLock())

        If Me._OldStatus = Me.mValueStatus Then
            Return SuccessFailResult.mDoNothing
        End If

        If Not pNotRaiseEvent Then
            Me.raiseEventStatusChanged()
        End If
        Return SuccessFailResult.mSuccess
    End Function

#End Region

#Region "remove*Status"


    Public Function IDataStatusManage_removeNoneffectiveStatus(resetInfo As String, Optional pNotRaiseEvent As Boolean = False) As ISuccessFailResult Implements IDataStatusManage.removeNoneffectiveStatus

        Return Me.removeNoneffectiveStatus(resetInfo, pNotRaiseEvent)
    End Function

    ''' <summary>
    '''  remove increase flag-bit have setted(public/mannual mode)
    '''1. remove all multi-status,
    '''2. add resetInfo to suitable normal message(normalvalue)
    ''' </summary>
    Public Function removeNoneffectiveStatus(resetInfo As String, Optional pNotRaiseEvent As Boolean = False) As SuccessFailResult
        ' Runs under the write lock: the plain overload clears the noneffective group (raising its
        ' event unless suppressed), and only if something was removed is commonStatus added with
        ' resetInfo via applySingleStatusThird. Subscribers therefore see the event before the
        ' common status is added, and with the lock held.
        If Me.mDisposed Then Return SuccessFailResult.mDoNothing

        Try
            Me.mRWLock.tryEnterWriteLock(3000).throwIfFalse()
            Try
                Return Me.removeNoneffectiveStatus(pNotRaiseEvent).trueNext(
                    Sub(p) Me.applySingleStatusThird(EMDataStatus.commonStatus, resetInfo))
            Finally
                Me.mRWLock.exitWriteLock()
            End Try
        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail(ex)
        End Try
    End Function

    Public Function IDataStatusManage_removeNoneffectiveStatus(Optional pNotRaiseEvent As Boolean = False) As ISuccessFailResult Implements IDataStatusManage.removeNoneffectiveStatus

        Return Me.removeNoneffectiveStatus(pNotRaiseEvent)

    End Function

    Public Function removeNoneffectiveStatus(Optional pNotRaiseEvent As Boolean = False) As SuccessFailResult

        ' Clears the unavailable and exception-value bits with their messages; alarm and
        ' multi-source flags remain.
        If Me.mDisposed Then Return SuccessFailResult.mDoNothing
        Me._OldStatus = Me.mValueStatus

        Return Me.removeStatusSecond(Me.noneffectiveStatusSum).trueNext(
            Sub(p2)
                If Not pNotRaiseEvent Then Me.raiseEventStatusChanged()
            End Sub)
    End Function


    Public Function IDataStatusManage_removeNoneffectiveStatusWhenHaveValue(resetInfo As String,
                                                                            Optional pNotRaiseEvent As Boolean = False) As ISuccessFailResult _
        Implements IDataStatusManage.removeNoneffectiveStatusWhenHaveValue
        Return Me.removeNoneffectiveStatusWhenHaveValue(resetInfo, pNotRaiseEvent)
    End Function

    Public Function removeNoneffectiveStatusWhenHaveValue(resetInfo As String,
                                                          Optional pNotRaiseEvent As Boolean = False) As SuccessFailResult
        ' With no usable value, nothing is removed; the method only reports whether the word moved
        ' since the last snapshot and then refreshes that snapshot.
        If Me.isNullValue Then
            If Me._OldStatus = Me.mValueStatus Then
                Return SuccessFailResult.mDoNothing
            Else
                Me._OldStatus = Me.mValueStatus
                Return SuccessFailResult.mSuccess
            End If
        Else
            ' With a value, it behaves as removeNoneffectiveStatus(resetInfo).
            Return Me.removeNoneffectiveStatus(resetInfo, pNotRaiseEvent)
        End If

    End Function

#End Region


#Region "*** Check Status ***"


    ''' <summary>
    ''' Any shared bit is enough: with bits 4 and 9 set, containStatus(bit 4 Or bit 5) is True.
    ''' </summary>
    Public Function containStatus(pStatus As EMDataStatus) As Boolean Implements IDataStatusManage.containStatus

        If (Me.mValueStatus And pStatus) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' pStatus is single or contain multi flag to checking.
    ''' </summary>
    Public Function containCombinationStatus(pStatus As EMDataStatus) As Boolean Implements IDataStatusManage.containCombinationStatus
        ' Requires every bit of pStatus to be set: with bits 4 and 9 set, bit 4 Or bit 5 gives
        ' False, while bit 4 Or bit 9 gives True. pStatus 0 gives True.
        Dim nValue As Integer = CInt(pStatus)
        Dim nSelfValue As Integer = CInt(Me.mValueStatus)

        Dim nBit As Integer, nSelfBit As Integer
        ' 32 rounds, one per bit of the Integer; both values shift right together and are compared
        ' one bit at a time.
        For nLoop As Integer = 0 To 8 * 4 - 1
            nBit = (nValue And &B1)
            nSelfBit = (nSelfValue And &B1)
            If nBit > 0 AndAlso nBit <> nSelfBit Then
                Return False
            End If
            ' >>= on an Integer is an arithmetic shift; the lowest bit is compared first.
            nValue >>= 1
            nSelfValue >>= 1
        Next

        Return True
    End Function

    ''' <summary>
    ''' Bits 1 and 20.
    ''' </summary>
    Protected ReadOnly Property mustClearStatusSum As EMDataStatus
        Get
            Return CType(2 ^ 1 + 2 ^ 20, EMDataStatus)
        End Get
    End Property

    ''' <summary>
    ''' Flags that impactStatus takes from sources: the unavailable group.
    ''' </summary>
    Protected ReadOnly Property canImpactStatusSum As EMDataStatus
        Get
            Return Me.unavailableStatusSum
        End Get
    End Property

    ''' <summary>
    ''' Exception-value bits 2, 3, 8 and 11 plus bit 17; inheritStatusInner uses this wider mask for
    ''' the exception part.
    ''' </summary>
    Protected ReadOnly Property execptionStatusSum As EMDataStatus
        Get
            Return CType(2 ^ 2 + 2 ^ 3 + 2 ^ 8 + 2 ^ 11 + 2 ^ 17, EMDataStatus)
        End Get
    End Property

    ''' <summary>
    ''' Flags that inheritStatusInner clears when pClearAllBefore is False.
    ''' </summary>
    Protected ReadOnly Property canInheritStatusSum As EMDataStatus
        Get
            Return Me.noneffectiveStatusSum
        End Get
    End Property

    ''' <summary>
    ''' Range bits 4 to 7 plus bits 15 and 18.
    ''' </summary>
    Protected ReadOnly Property alarmStatusSum As EMDataStatus
        Get
            Return CType(2 ^ 4 + 2 ^ 5 + 2 ^ 6 + 2 ^ 7 + 2 ^ 15 + 2 ^ 18, EMDataStatus)
        End Get
    End Property

#End Region


#Region "--- Receive inheriting status when system need(int-system) ---"


    ''' <summary>
    ''' Push others instance.only value and status.and op by detail
    ''' </summary>
    ''' <param name="pStatusManager"></param>
    Public Function inherit(ByRef pOldValue As Decimal?, pStatusManager As DataStatusManage) As SuccessFailResult
        ' The source must not be Nothing. Its value is taken first, then its status with every
        ' existing flag cleared before merging.
        If Me.innerSetValue(pOldValue, pStatusManager.mValue).mResult = EMSuccessFail.resultSuccess Then
            Me.raiseEventsValueChanged()
        End If

        Return Me.inheritStatus(True, pStatusManager)
    End Function

    ''' <summary>
    ''' Push others instance.only value and status.and op by detail
    ''' </summary>
    ''' <param name="pStatusManager"></param>
    Public Function inherit(ByRef pOldValue As Decimal, pStatusManager As DataStatusManage) As SuccessFailResult
        ' Same as the nullable overload but writes a non-nullable field.
        If Me.innerSetValue(pOldValue, pStatusManager.mValue).mResult = EMSuccessFail.resultSuccess Then
            Me.raiseEventsValueChanged()
        End If

        Return Me.inheritStatus(True, pStatusManager)
    End Function
    ''' <summary>
    ''' Push others instance.only status.and op by detail
    ''' </summary>
    ''' <param name="pSourceStatusArray">merege the statusData from source</param>
    Public Function inheritStatus(ParamArray pSourceStatusArray() As IDataStatusManage) As SuccessFailResult
        ' Clears every flag before merging, then inherits both noneffective and exception flags.
        Return Me.inheritStatus(True, pSourceStatusArray)
    End Function

    ''' <summary>
    ''' Push others instance.only status.and op by detail
    ''' </summary>
    ''' <param name="pSourceStatusArray">merege the statusData from source</param>
    Public Function inheritStatusExceptManual(ParamArray pSourceStatusArray() As DataStatusManage) As SuccessFailResult
        ' A manual instance ignores the sources and keeps its status.
        If Me.isManualStatus Then
            Return SuccessFailResult.mDoNothing
        Else
            Return Me.inheritStatus(True, pSourceStatusArray)
        End If

    End Function

    ''' <summary>
    ''' Push others instance.only status.and op by detail
    ''' </summary>
    Public Function inheritStatus(pClearAllBefore As Boolean, ParamArray pSourceStatusArray() As IDataStatusManage) As SuccessFailResult
        ' pClearAllBefore False keeps flags outside the noneffective group, such as alarms and
        ' manual, while refreshing the inheritable ones.
        Return Me.inheritStatusInner(pClearAllBefore, EMInheritStatusType.ist_allCanInherit, pSourceStatusArray)
    End Function

    ''' <summary>
    ''' Push others instance.only status.and op by detail
    ''' </summary>
    Public Function inheritStatusExceptManual(pClearAllBefore As Boolean, ParamArray pSourceStatusArray() As DataStatusManage) As SuccessFailResult
        If Me.isManualStatus Then
            Return SuccessFailResult.mDoNothing
        Else
            Return Me.inheritStatusInner(pClearAllBefore, EMInheritStatusType.ist_allCanInherit, pSourceStatusArray)
        End If

    End Function


    ''' <summary>
    ''' Push others instance.only status.and op by detail
    ''' </summary>
    Public Function inheritStatus(pInhertType As EMInheritStatusType,
                                  ParamArray pSourceStatusArray() As IDataStatusManage) As SuccessFailResult
        ' This form never clears everything first; only the noneffective group is cleared before
        ' merging.
        Return Me.inheritStatusInner(False, pInhertType, pSourceStatusArray)
    End Function

    Public Function inheritStatusExceptManual(pInhertType As EMInheritStatusType,
                                              ParamArray pSourceStatusArray() As DataStatusManage) As SuccessFailResult
        If Me.isManualStatus Then
            Return SuccessFailResult.mDoNothing
        Else
            Return Me.inheritStatusInner(False, pInhertType, pSourceStatusArray)
        End If

    End Function

    Public Function inheritStatusExceptManual(pClearAllBefore As Boolean, pInhertType As EMInheritStatusType,
                                              ParamArray pSourceStatusArray() As DataStatusManage) As SuccessFailResult
        If Me.isManualStatus Then
            Return SuccessFailResult.mDoNothing
        Else
            Return Me.inheritStatusInner(pClearAllBefore, pInhertType, pSourceStatusArray)
        End If

    End Function

    ''' <summary>
    ''' clear all before.(if false then clear all inherit status,but need them(inherit) can't clear)
    ''' inherit by status type,if type is zero then nothing.
    ''' </summary>
    Protected Function inheritStatusInner(pClearAllBefore As Boolean, pInhertType As EMInheritStatusType,
                                          ParamArray pSourceStatusArray() As IDataStatusManage) As SuccessFailResult
        ' sOldStatusString is computed and not used further.
        If Me.mDisposed Then Return SuccessFailResult.mDoNothing

        Dim sOldStatusString As String = Me.getStatusString

        Me._OldStatus = Me.mValueStatus

        ' removeAllStatus(True) raises no event of its own; the single event below covers clearing
        ' and merging together.
        If pClearAllBefore Then
            Me.removeAllStatus(True)
        Else
            ' Clearing only the inheritable group keeps this instance's own alarm and manual
            ' flags.
            Me.removeStatusSecond(Me.canInheritStatusSum)
        End If

        Dim nInheritBit As EMDataStatus
        ' Builds the mask from pInhertType: ist_allCanInherit adds both groups, the other bits add
        ' one each; a type of 0 leaves the mask empty, so only the clearing above takes effect.
        If (pInhertType And EMInheritStatusType.ist_noneffective) > 0 OrElse (pInhertType And EMInheritStatusType.ist_allCanInherit) > 0 Then
            nInheritBit = nInheritBit Or Me.noneffectiveStatusSum
        End If
        If (pInhertType And EMInheritStatusType.ist_execption) > 0 OrElse (pInhertType And EMInheritStatusType.ist_allCanInherit) > 0 Then
            nInheritBit = nInheritBit Or Me.execptionStatusSum
        End If

        ' Without sources the clearing above is still reported below.
        If pSourceStatusArray Is Nothing Then pSourceStatusArray = New IDataStatusManage() {}

        For Each objCurrDSM As IDataStatusManage In pSourceStatusArray
            If objCurrDSM IsNot Nothing Then
                ' Sources are merged in array order; a later source's message overwrites an
                ' earlier one for the same flag.
                Dim stRet As SuccessFailResult = Me.inheritStatusSecond(objCurrDSM, nInheritBit)

                ' A failing source stops the merge early, and no status event is raised for what
                ' was already changed.
                If stRet.mResult = EMSuccessFail.resultFail Then Return stRet
            End If
        Next
        ' Compared with the snapshot taken before clearing, so a clear followed by re-inheriting
        ' the same flags counts as no change.
        If Me._OldStatus = Me.mValueStatus Then Return SuccessFailResult.mDoNothing
        Me.raiseEventStatusChanged()
        Return SuccessFailResult.mSuccess
    End Function

    Private Function inheritStatusSecond(pSourceDSM As IDataStatusManage,
                                         pInheritStatus As EMDataStatus) As SuccessFailResult

        ' Nothing to take from this source returns DoNothing at once.
        If (pSourceDSM.mValueStatus And pInheritStatus) = 0 Then Return SuccessFailResult.mDoNothing  'not found any status to inherit
        Dim sStatusInfo As String = Nothing

        Dim vStauts As EMDataStatus
        For Each fi As FieldInfo In GetType(EMDataStatus).GetFields
            If fi.FieldType Is GetType(EMDataStatus) Then
                vStauts = CType(fi.GetValue(GetType(EMDataStatus)), EMDataStatus)
                If (vStauts And pInheritStatus) > 0 Then
                    ' Walks enum members in declaration order and takes those the source holds
                    ' within the mask.
                    If pSourceDSM.containStatus(vStauts) Then 'as source nullValue and disable is not owned by detail module,no need to exclude that.
                        ' The source's caption replaces any prefix in its message. Example:
                        ' caption "Pump" and message "Comm lost" give "Pump:Comm lost".
                        sStatusInfo = pSourceDSM.getSingleStatusStringWithCaption(vStauts, "")
                        ' Added through applySingleStatusThird directly, so no competing group is
                        ' cleared; flags from several sources accumulate.
                        Me.applySingleStatusThird(vStauts, sStatusInfo)
                    End If
                End If
            End If
        Next

        ' Success even when no flag matched individually.
        Return SuccessFailResult.mSuccess
    End Function

    ''' <summary>
    ''' Clears all status first, then turns the sources' unavailable flags into this instance's
    ''' multiSource flag.
    ''' </summary>
    Public Function impactStatus(ParamArray pSourceStatusArray() As DataStatusManage) As SuccessFailResult
        Return Me.impactStatus(True, pSourceStatusArray)
    End Function


    ''' <summary>
    ''' With pClearBefore False, only the unavailable group is cleared; multiSource stays until a
    ''' source replaces or removes it.
    ''' </summary>
    Public Function impactStatus(pClearBefore As Boolean, ParamArray pSourceStatusArray() As DataStatusManage) As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothingResult

        Dim sOldStatusString As String = Me.getStatusString

        Me._OldStatus = Me.mValueStatus

        If pClearBefore Then
            Me.removeAllStatus(True)
        Else
            Me.removeStatusSecond(Me.canImpactStatusSum)
        End If

        ' With no sources it returns DoNothing and raises nothing, even if the clearing above
        ' changed the word.
        If pSourceStatusArray Is Nothing OrElse pSourceStatusArray.Length <= 0 Then Return SuccessFailResult.mDoNothingResult

        For Each objCurrDSM As DataStatusManage In pSourceStatusArray
            If objCurrDSM Is Nothing Then Continue For
            ' Each source rewrites the multiSource message, so with several sources the last one
            ' that has unavailable flags defines the text.
            Dim stRet As SuccessFailResult = Me.impactStatusSecond(objCurrDSM, Me.canImpactStatusSum)

            If stRet.mResult = EMSuccessFail.resultFail Then Return stRet
        Next
        If Me._OldStatus = Me.mValueStatus Then Return SuccessFailResult.mDoNothingResult
        Me.raiseEventStatusChanged()
        Return SuccessFailResult.mSuccessResult
    End Function

    Private Function impactStatusSecond(pSourceDSM As DataStatusManage, pCanImpactStatusSum As EMDataStatus) As SuccessFailResult
        ' A source without unavailable flags is skipped and does not touch the multiSource flag.
        If (pSourceDSM.mValueStatus And pCanImpactStatusSum) = 0 Then Return SuccessFailResult.mDoNothingResult  'not found any status to inherit
        Dim sStatusInfo As String = Nothing

        Dim vStauts As EMDataStatus
        Dim buffer As New StringBuilder
        Dim bFirstStauts As Boolean = True
        For Each fi As FieldInfo In GetType(EMDataStatus).GetFields
            If fi.FieldType Is GetType(EMDataStatus) Then
                vStauts = CType(fi.GetValue(GetType(EMDataStatus)), EMDataStatus)
                If (vStauts And pCanImpactStatusSum) > 0 Then
                    If pSourceDSM.containStatus(vStauts) Then
                        sStatusInfo = pSourceDSM.getSingleStatusStringWithCaption(vStauts, "")
                        ' Joins the captioned messages of all matching flags with commas. Example:
                        ' "Pump:Offline" and "Pump:Disabled" become "Pump:Offline,Pump:Disabled".
                        If bFirstStauts Then
                            buffer.Append(sStatusInfo)
                            bFirstStauts = False
                        Else
                            buffer.Append(",").Append(sStatusInfo)
                        End If

                    End If
                End If
            End If
        Next

        If buffer.Length > 0 Then
            ' Added without group clearing or an event; impactStatus raises a single event at the
            ' end.
            Return Me.applySingleStatusThird(EMDataStatus.multiSource, buffer.ToString())
        Else
            ' removeStatus with pNotRaiseEvent True removes the flag quietly.
            Return Me.removeStatus(EMDataStatus.multiSource, True)
        End If
    End Function

#End Region

    ''' <summary>
    ''' Set only by checkRangeAndOverTimeInner, which mutes onStatusChanged while it adjusts several
    ''' flags.
    ''' </summary>
    Private _disableStatusChangedEvent As Boolean

    'Created for update value but not effect status
    Private Function IDataStatusManage_setNormalValue(ByRef pOldValue As Decimal?, pNewValue As Decimal) As ISuccessFailResult Implements IDataStatusManage.setNormalValue
        Return Me.setNormalValue(pOldValue, pNewValue)
    End Function

    ''' <summary>
    ''' Uses an empty normal message, which setStatus stores as an empty string.
    ''' </summary>
    Public Function setNormalValue(ByRef pOldValue As Decimal?, pNewValue As Decimal) As SuccessFailResult
        Return Me.setNormalValue(pOldValue, pNewValue, "")
    End Function

    'Created for update value but not effect status
    Private Function IDataStatusManage_setNormalValue(ByRef pOldValue As Decimal?, pNewValue As Decimal, pNormalMsg As String) As ISuccessFailResult Implements IDataStatusManage.setNormalValue
        Return Me.setNormalValue(pOldValue, pNewValue, pNormalMsg)
    End Function
    'Created for update value but not effect status : normal status means the value is effect.
    Public Function setNormalValue(ByRef pOldValue As Decimal?, pNewValue As Decimal, pNormalMsg As String) As SuccessFailResult
        ' Marks the value as good by replacing the whole status word with commonStatus, then
        ' stores the value. When neither status nor value changed, the matching event is re-sent
        ' only if the global controller accepts a request for this instance's key with 5000 as its
        ' argument.
        If Me.mDisposed Then Return SuccessFailResult.mDoNothingResult
        ' setStatus already raised an event if something changed; the throttled resend below
        ' covers the DoNothing case.
        Dim ret As SuccessFailResult = Me.setStatus(EMDataStatus.commonStatus, pNormalMsg)
        If ret.mResult = EMSuccessFail.resultDoNothing AndAlso
               UpdateFrequencyController.mGlobal.updateRequest(Me._StatusGID, 5000).mResult = EMOKCancel.resultOK Then
            Me.onStatusChanged(False)
        End If
        ret = Nothing

        ' pOldValue receives the converted value; an unchanged value still refreshes mValueTime
        ' inside the push.
        Dim rst = Me.innerSetValue(pOldValue, pNewValue)
        If rst.mResult = EMSuccessFail.resultSuccess Then
            Me.raiseEventsValueChanged()
        ElseIf rst.mResult = EMSuccessFail.resultDoNothing AndAlso
               UpdateFrequencyController.mGlobal.updateRequest(Me._ValueGID, 5000).mResult = EMOKCancel.resultOK Then
            Me.raiseEventsValueChanged()
        End If
        ' getSelf returns the value step's result; the status step's result is discarded.
        Return rst.getSelf
    End Function

    ''' <summary>
    ''' 'Just set value and valueTime,Without error message
    ''' </summary>
    Protected Sub pushValue(pNewValue As Decimal?)
        ' Assigns directly: no back value is kept and no range check runs; the value time is set
        ' to now, raising eValueTimeChanged.
        Me.mValue = pNewValue
        Me.mValueTime = Date.Now
    End Sub


    Private Function IDataStatusManage_setValueOnly(ByRef pOldValue As Double?, pNewValue As Double?) As ISuccessFailResult _
             Implements IDataStatusManage.setValueOnly

        Return Me.setValueOnly(pOldValue, pNewValue)
    End Function

    ''' <summary>
    ''' Stores a value without touching the status flags. An empty input becomes 0, so a cleared
    ''' reading is stored as zero, not as null. A changed value raises eValueChanged; an unchanged
    ''' one goes to the throttled variant with its 3000 argument.
    ''' </summary>
    Public Function setValueOnly(ByRef pOldValue As Double?, pNewValue As Double?) As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothingResult

        If Not pNewValue.HasValue Then
            pNewValue = 0
        End If

        Try
            ' Non-numeric input throws here and comes back as an exception result, leaving the
            ' value untouched.
            Me.checkValueValid(pNewValue).throwIfNoOrUnknown()

            Return Me.innerSetValue(pOldValue, pNewValue).trueNext(Sub(p) Me.raiseEventsValueChanged()) _
                        .nothingNext(Sub(p) Me.raiseEventsValueChangedByFrequencyController())
        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail(ex)
        End Try
    End Function


    Private Function IDataStatusManage_setValueOnly(ByRef pOldValue As Decimal?, pNewValue As Decimal?) As Object _
            Implements IDataStatusManage.setValueOnly

        Return Me.setValueOnly(pOldValue, pNewValue)
    End Function

    Private Function IDataStatusManageV1_setValueOnly(ByRef pOldValue As Decimal?, pNewValue As Decimal?) As ISuccessFailResult _
            Implements V1.IDataStatusManageV1.setValueOnly

        Return Me.setValueOnly(pOldValue, pNewValue)
    End Function

    ''' <summary>
    ''' Decimal form of the same steps; an empty input becomes 0.0D.
    ''' </summary>
    Public Function setValueOnly(ByRef pOldValue As Decimal?, pNewValue As Decimal?) As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothing

        If Not pNewValue.HasValue Then
            pNewValue = 0.0D
        End If

        Try
            Me.checkValueValid(pNewValue).throwIfNoOrUnknown()

            Return Me.innerSetValue(pOldValue, pNewValue).trueNext(Sub(p) Me.raiseEventsValueChanged()) _
                .nothingNext(Sub(p) Me.raiseEventsValueChangedByFrequencyController())
        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail(ex)
        End Try
    End Function

    ''' <summary>
    ''' Goes through mValueTime, so eValueTimeChanged fires; the overtime check uses the new time on
    ''' its next run.
    ''' </summary>
    Public Sub setValueTime(pDateTime As DateTime?) Implements IDataStatusManage.setValueTime
        Me.mValueTime = pDateTime
    End Sub

    Public Sub setValueTimeNow() Implements IDataStatusManage.setValueTimeNow
        Me.mValueTime = DateTime.Now
    End Sub

    <Obsolete("Use activeAndSetValue instead")>
    Public Function setActiveAndValue(ByRef pOldValue As Double?, pNewValue As Object) As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothingResult
        ' Clears the noneffective flags quietly, then announces the status either because
        ' something was removed or, when nothing changed, through the throttled resend. Then the
        ' value is stored and announced the same way.
        Dim si As SuccessFailResult = Me.removeNoneffectiveStatus(True)
        If si.mResult = EMSuccessFail.resultSuccess Then
            Me.onStatusChanged(False)
        ElseIf si.mResult = EMSuccessFail.resultDoNothing AndAlso
            UpdateFrequencyController.mGlobal.updateRequest(Me._StatusGID, 5000).mResult = EMOKCancel.resultOK Then
            Me.onStatusChanged(False)
        End If
        si = Nothing


        ' The Double? overload of innerSetValue converts the stored Decimal back to Double for
        ' pOldValue.
        Dim rst = Me.innerSetValue(pOldValue, pNewValue)
        If rst.mResult = EMSuccessFail.resultSuccess Then
            Me.raiseEventsValueChanged()
        ElseIf rst.mResult = EMSuccessFail.resultDoNothing AndAlso
            UpdateFrequencyController.mGlobal.updateRequest(Me._ValueGID, 5000).mResult = EMOKCancel.resultOK Then
            Me.raiseEventsValueChanged()
        End If
        Return rst.getSelf

    End Function

    Private Function IDataStatusManage_setNullValue(ByRef pOldValue As Decimal?) As ISuccessFailResult Implements IDataStatusManage.setNullValue
        Return Me.setNullValue(pOldValue)
    End Function

    ''' <summary>
    ''' Replaces the status with noneValue (with an empty message), clears the caller's field and
    ''' stores Nothing. Any failing step throws and is returned as an exception result with its
    ''' code.
    ''' </summary>
    Public Function setNullValue(ByRef pOldValue As Decimal?) As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothing

        Try
            Me.setStatus(EMDataStatus.noneValue, "").throwIfFalse()

            ' The caller's field is cleared before the push, so it is empty even if the push fails
            ' afterwards.
            pOldValue = Nothing
            Me.pushInnerValueAndBackValueAndCheckRange(Nothing).trueNext(
                Sub(p) Me.raiseEventsValueChanged()).nothingAsTrue().throwIfFalse()
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail("{282B2F32-A76E-4E46-A041-96D01F4445B3}", "setNullValue", ex)
        End Try
    End Function

    Private Function IDataStatusManage_activeAndSetValue(ByRef pOldValue As Decimal?, pNewValue As Object) As ISuccessFailResult _
            Implements IDataStatusManage.activeAndSetValue

        Return Me.activeAndSetValue(pOldValue, pNewValue)
    End Function

    ''' <summary>
    ''' Same two phases as setActiveAndValue: quietly clear the noneffective flags and announce
    ''' (directly or throttled), then store the value through innerSetValue, which writes the
    ''' converted value to pOldValue, and announce it. Fixed and manual statuses are not checked
    ''' here; receiveData checks them.
    ''' </summary>
    Public Function activeAndSetValue(ByRef pOldValue As Decimal?, pNewValue As Object) As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothingResult

        Dim si As SuccessFailResult = Me.removeNoneffectiveStatus(True)
        If si.mResult = EMSuccessFail.resultSuccess Then
            Me.onStatusChanged(False)
        ElseIf si.mResult = EMSuccessFail.resultDoNothing AndAlso
            UpdateFrequencyController.mGlobal.updateRequest(Me._StatusGID, 5000).mResult = EMOKCancel.resultOK Then ' DoNothing
            Me.onStatusChanged(False)
        End If
        si = Nothing


        Dim rst = Me.innerSetValue(pOldValue, pNewValue)
        If rst.mResult = EMSuccessFail.resultSuccess Then
            Me.raiseEventsValueChanged()
        ElseIf rst.mResult = EMSuccessFail.resultDoNothing AndAlso
            UpdateFrequencyController.mGlobal.updateRequest(Me._ValueGID, 5000).mResult = EMOKCancel.resultOK Then
            Me.raiseEventsValueChanged()
        End If
        Return rst.getSelf
    End Function


    Private Function IDataStatusManage_activeAndSetValue(ByRef pOldValue As Decimal, pNewValue As Object) As ISuccessFailResult _
            Implements IDataStatusManage.activeAndSetValue


        Return Me.activeAndSetValue(pOldValue, pNewValue)
    End Function

    ''' <summary>
    ''' Non-nullable twin of the method above; a Nothing input goes to the converter instead of
    ''' clearing the field.
    ''' </summary>
    Public Function activeAndSetValue(ByRef pOldValue As Decimal, pNewValue As Object) As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothingResult

        Dim si As SuccessFailResult = Me.removeNoneffectiveStatus(True)
        If si.mResult = EMSuccessFail.resultSuccess Then
            Me.onStatusChanged(False)
        ElseIf si.mResult = EMSuccessFail.resultDoNothing AndAlso
            UpdateFrequencyController.mGlobal.updateRequest(Me._StatusGID, 5000).mResult = EMOKCancel.resultOK Then ' DoNothing
            Me.onStatusChanged(False)
        End If
        si = Nothing


        Dim rst = Me.innerSetValue(pOldValue, pNewValue)
        If rst.mResult = EMSuccessFail.resultSuccess Then
            Me.raiseEventsValueChanged()
        ElseIf rst.mResult = EMSuccessFail.resultDoNothing AndAlso
            UpdateFrequencyController.mGlobal.updateRequest(Me._ValueGID, 5000).mResult = EMOKCancel.resultOK Then
            Me.raiseEventsValueChanged()
        End If
        Return rst.getSelf

    End Function

    <Obsolete("No longer use")>
    Private Function vagueEqualValue(p1 As Decimal, p2 As Decimal) As Boolean
        ' Rounds both values to 8 decimal places before comparing: 1.000000004 and 1.000000001
        ' both round to 1.00000000 and compare equal.
        Dim p3 = Math.Round(p1, 8)
        Dim p4 = Math.Round(p2, 8)
        Return Decimal.Equals(p3, p4)
    End Function


    ''' <summary>
    ''' Undoes a recent overwrite: if the back value is numeric and younger than
    ''' _BackValueKeepMinute, it becomes the current value again with its old time, the caller's
    ''' field is updated, the range check reruns and eValueChanged is raised.
    ''' </summary>
    Public Sub tryResetBackValue(ByRef pValueToRef As Decimal?) Implements IDataStatusManage.tryResetBackValue
        If Me.mBackValueTime.HasValue Then
            Dim nowTime = DateTime.Now
            ' We still have about 1 minute to reset before save to LoopDataField

            If nowTime.Subtract(Me.mBackValueTime.Value).TotalMinutes < Me._BackValueKeepMinute AndAlso
               Microsoft.VisualBasic.IsNumeric(Me.mBackValue) Then
                ' The old value ,used to reset to the old normal value
                Me.mValue = Convert.ToDecimal(Me.mBackValue)
                ' Taking the back value's own time keeps the overtime check measuring from when
                ' that value actually arrived.
                Me.mValueTime = Me.mBackValueTime
                ' The caller's field gets the restored value so the stored field and this instance
                ' agree.
                pValueToRef = Me.mDecValue 'reset the out Value.

                Me.checkRangeAndOverTime()

                Me.raiseEventsValueChanged()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Nothing clears both the caller's field and the stored value (a push of Nothing, which
    ''' reports success). Other input is converted, pushed if conversion succeeds, and written to
    ''' pValueField; an unchanged value's DoNothing passes through nothingAsTrue.
    ''' </summary>
    Protected Function innerSetValue(ByRef pValueField As Decimal?, pNewValue As Object) As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothing
        If pNewValue Is Nothing Then
            pValueField = Nothing
            Return Me.pushInnerValueAndBackValueAndCheckRange(Nothing)
        End If
        Dim ret = NumericHelper.getDecimalNumericWR(pNewValue, False).trueNextResult(Function(p) _
            Me.pushInnerValueAndBackValueAndCheckRange(p.mValue).toSuccessFailResult(Of Decimal)(p.mValue))
        ' pValueField is set from the conversion result whether or not the push ran.
        pValueField = ret.mValue

        Return ret.toSuccessFailResult.nothingAsTrue
    End Function

    ''' <summary>
    ''' No Nothing branch here; the converter decides what a Nothing input produces.
    ''' </summary>
    Protected Function innerSetValue(ByRef pValueField As Decimal, pNewValue As Object) As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothingResult
        Dim ret = NumericHelper.getDecimalNumericWR(pNewValue, False).trueNextResult(Function(p) _
            Me.pushInnerValueAndBackValueAndCheckRange(p.mValue).toSuccessFailResult(Of Decimal)(p.mValue))
        pValueField = ret.mValue
        Return ret.toSuccessFailResult.nothingAsTrue
    End Function

    ''' <summary>
    ''' Same steps, with the converted Decimal changed to Double for the caller's field.
    ''' </summary>
    Protected Function innerSetValue(ByRef pOldValue As Double?, pNewValue As Object) As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothingResult

        Dim ret = NumericHelper.getDecimalNumericWR(pNewValue, False).trueNextResult(Function(p) Me.pushInnerValueAndBackValueAndCheckRange(p.mValue).toSuccessFailResult(Of Decimal)(p.mValue))
        pOldValue = CType(ret.mValue, Double)

        Return ret.toSuccessFailResult.nothingAsTrue
    End Function

    ''' <summary>
    ''' Central store. An equal value only refreshes mValueTime and returns DoNothing, without a
    ''' back value or range check. A different value (including Nothing) moves the old value into
    ''' mBackValue with the current time, stores the new one and reruns checkRangeAndOverTime.
    ''' Storing Nothing over Nothing still returns Success.
    ''' </summary>
    Protected Function pushInnerValueAndBackValueAndCheckRange(pNewValue As Decimal?) As SuccessFailResult
        If Me.mValue IsNot Nothing AndAlso pNewValue.HasValue Then
            Dim v1 As Decimal? = Me.mDecValue
            ' Decimal equality compares values, so 12.50 and 12.5 count as equal and take the
            ' DoNothing path.
            If v1.HasValue AndAlso pNewValue.HasValue AndAlso Me.mDecValue.Value = pNewValue Then
                Me.mValueTime = DateTime.Now

                Return SuccessFailResult.mDoNothing
            End If
        End If

        ' With no previous value, the back value and its time keep whatever they held before.
        If Me.mValue IsNot Nothing Then
            Me.mBackValue = Me.mValue
            Me.mBackValueTime = DateTime.Now
        End If

        Me.mValue = pNewValue
        Me.mValueTime = DateTime.Now

        ' Runs after the new value is in place so that overtime uses the fresh time; the range
        ' part reads the entity property, which callers like innerSetPropertyValue have already
        ' written.
        Me.checkRangeAndOverTime()

        Return SuccessFailResult.mSuccess
    End Function

    ''' <summary>
    ''' Writes pNewValue into the given object's property and pushes it. A Nothing object or
    ''' property returns DoNothing without change.
    ''' </summary>
    Private Function innerSetPropertyValue(pDataObject As Object,
                                           pValueProperty As PropertyInfo,
                                           pNewValue As Decimal?) As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothing

        If pDataObject Is Nothing OrElse pValueProperty Is Nothing Then Return SuccessFailResult.mDoNothing

        Try
            ' Store the last value temp,not reset to old value,because there has no
            ' Action to change the value with invalid property
            Me.mValue = pValueProperty.GetValue(pDataObject, Nothing)
            ' mValue was first loaded from the property, so the push below treats the property's
            ' old content as the previous value and makes it the back value.
            PropertyInfoHelper.writePropertyValue(pValueProperty, pDataObject, pNewValue, Nothing)
            ' If the property already held the same value, the push returns DoNothing, which
            ' nothingAsTrue passes on.
            Return Me.pushInnerValueAndBackValueAndCheckRange(pNewValue).nothingAsTrue

        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail("{18983268-BE27-4EF7-B01F-BAD508264FAF}",
                                                         "innerSetPropertyValue", ex)
        End Try
    End Function

    ''' <summary>
    ''' Same as the overload above but writes to the bound _DataObject, and a missing entity or
    ''' property returns a failure naming the missing argument.
    ''' </summary>
    Private Function innerSetPropertyValue(pValueProperty As PropertyInfo, pNewValue As Decimal?) _
            As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothingResult

        If Me._DataObject Is Nothing Then Return SuccessFailResult.
            createFailResult(String.Format(My.Resources.Resources.rsCannotEmptyObjectFmt, "_DataObject"))

        If pValueProperty Is Nothing Then Return SuccessFailResult.
            createFailResult(String.Format(My.Resources.Resources.rsCannotEmptyObjectFmt, "pValueProperty"))

        Try
            ' Store the last value temp,not reset to old value,because there has no
            ' Action to change the value with invalid property
            Me.mValue = pValueProperty.GetValue(Me._DataObject, Nothing)
            PropertyInfoHelper.writePropertyValue(pValueProperty, Me._DataObject, pNewValue, Nothing)
            Return Me.pushInnerValueAndBackValueAndCheckRange(pNewValue).nothingAsTrue

        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail("{942B29A8-CFC1-4A45-92A2-A59A4CF54857}",
                                                         "innerSetPropertyValue", ex)
        End Try
    End Function

    Public Function IDataStatusManage_setActiveAndValue(pDataObject As Object, pValueProperty As PropertyInfo,
                                                        pNewValue As Object) As ISuccessFailResult _
              Implements IDataStatusManage.setActiveAndValue

        Return Me.setActiveAndValue(pDataObject, pValueProperty, pNewValue)

    End Function

    Public Function setActiveAndValue(pDataObject As Object, pValueProperty As PropertyInfo,
                                      pNewValue As Object) As SuccessFailResult
        If Me.mDisposed Then Return SuccessFailResult.mDoNothing

        Try
            ' The value must pass checkBeforeReceive (not fixed or manual, numeric) before the
            ' noneffective flags are cleared, with an event; throwIfFalse turns a rejection into
            ' the exception result below.
            Me.checkBeforeReceive(pNewValue).
               trueNextResult(Function(p) Me.removeNoneffectiveStatus(False)).throwIfFalse()


            ' Convert.ToDecimal runs before the property write, so an unconvertible value fails
            ' without touching the entity; eValueChanged is raised only on a true result.
            Return Me.innerSetPropertyValue(pDataObject, pValueProperty, Convert.ToDecimal(pNewValue)).
                      trueNext(Sub(p) Me.raiseEventsValueChanged())
        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail("{C0694AE9-FD0F-4EFE-BE1A-92312DBBCF23}",
                                                         "setActiveAndValue", ex)
        End Try

    End Function


End Class

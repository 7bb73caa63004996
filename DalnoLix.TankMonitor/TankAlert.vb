' Watches tank readings against configured alarm rows and turns threshold crossings into alerts,
' sounds and on-screen notices, then ends alerts automatically once readings recover.
' Configuration rows in mBase_Alarms and filter rows in mAlertFilter are loaded from the database
' under reader-writer locks, and most checks copy what they need under the lock and evaluate it
' outside. init must run before run: init creates the sound player and loads configuration, alert
' data and filters, and run binds tank and global-property events and starts a ten-second timer.
' On the server each tick reviews tanks that have stayed still long enough to be offered a
' temporary-threshold dialog, and on a client it reloads alert data.
Imports System.Threading
Imports System.Security.AccessControl
Imports DalnoLix.Entity
Imports DalnoLix.Base
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity.TankProperty
Imports System.Reflection

Public Class TankAlert
    Inherits AlertBase

    ''' <summary>
    ''' Tank GID to tank object, filled on first use by haveTankAlertFilter or run and rebuilt by
    ''' comeback; bindEvent attaches handlers to exactly the tanks in it, so replacing it without
    ''' breakEvent leaves handlers on the old tanks.
    ''' </summary>
    Private _TankList As Dictionary(Of Guid, TankBase)

    ''' <summary>
    ''' Filter rows pairing an object GID with an alert class GID, where a match suppresses that
    ''' alert; replaced wholesale by loadAlertFilter and, in this class, read under
    ''' mRWLockAlertFilter.
    ''' </summary>
    Public mAlertFilter As List(Of Config_AlertFilter)
    Public mRWLockAlertFilter As ReaderWriterLock = New ReaderWriterLock()

    ''' <summary>
    ''' Created in run; because the field is declared WithEvents, assigning a new timer rewires
    ''' _Timer_Elapsed automatically.
    ''' </summary>
    Protected WithEvents _Timer As Timers.Timer
    Public mAlertForm As UCAlertShow
    Private WithEvents _GlobalEvent As GlobalEvent
    Private WithEvents _MyEvent As MyEvent

    ''' <summary>
    ''' Reserved object GID meaning every object: a filter row with this fObject applies to all
    ''' tanks, and the communication and global add paths check only this GID.
    ''' </summary>
    Public Shared mAllGIDString As String = "{DF262336-2A17-49cf-925E-BB9518FCCC4F}"
    Public Shared mAllGID As Guid = New Guid(mAllGIDString)
    ''' <summary>
    ''' Fixed class GIDs for built-in alert kinds; playSoundSecond recognises them and plays the
    ''' bundled sound once instead of looking up a configuration row.
    ''' </summary>
    Public Shared mFlowAlertClassGID As New Guid("{8F5E2AE1-D165-4933-9CFF-AD7383499919}")
    Public Shared mCommPortAlertClassGID As New Guid("{9EA6B269-99C2-42ee-A7F6-9983701EFCD4}")
    Public Shared mInstrumentLevelAlertClassGID As New Guid("{8F3DBB0D-A78C-4d59-BF7C-01E6A4F87F65}")
    Public Shared mInstrumentTemAlertClassGID As New Guid("{27B7119F-E2B9-4446-93D2-095820160C4F}")
    Public Shared mInstrumentWaterLevelAlertClassGID As New Guid("{865CB6C8-E515-495e-9728-9A1A1F0911F8}")
    Public Shared mInstrumentDisconnectAlertClassGID As New Guid("{314F2663-4B1E-4fa4-9BA5-010686F8012F}")
    Public Shared mDensityValueErrorAlertClassGID As New Guid("{F3FAFBB2-2786-4d18-83D3-23E3B5166704}")
    ''' <summary>
    ''' Pairs of display name and class GID for the built-in kinds offered per tank;
    ''' getAllAlertItems adds the communication-port class, and neither list includes
    ''' mDensityValueErrorAlertClassGID.
    ''' </summary>
    Public Shared Function getAlertItems() As List(Of Lorvinix.ShareModule.ValueObject)
        Return New List(Of Lorvinix.ShareModule.ValueObject) From {
        New Lorvinix.ShareModule.ValueObject("流速异常报警", mFlowAlertClassGID),
        New Lorvinix.ShareModule.ValueObject("现场仪表液位报警", mInstrumentLevelAlertClassGID),
        New Lorvinix.ShareModule.ValueObject("现场仪表温度报警", mInstrumentTemAlertClassGID),
        New Lorvinix.ShareModule.ValueObject("现场仪表水位报警", mInstrumentWaterLevelAlertClassGID),
        New Lorvinix.ShareModule.ValueObject("现场仪表通讯报警", mInstrumentDisconnectAlertClassGID)
    }
    End Function
    Public Shared Function getAllAlertItems() As List(Of Lorvinix.ShareModule.ValueObject)
        Return New List(Of Lorvinix.ShareModule.ValueObject) From {
        New Lorvinix.ShareModule.ValueObject("流速异常报警", mFlowAlertClassGID),
        New Lorvinix.ShareModule.ValueObject("CIU通讯报警", mCommPortAlertClassGID),
        New Lorvinix.ShareModule.ValueObject("现场仪表液位报警", mInstrumentLevelAlertClassGID),
        New Lorvinix.ShareModule.ValueObject("现场仪表温度报警", mInstrumentTemAlertClassGID),
        New Lorvinix.ShareModule.ValueObject("现场仪表水位报警", mInstrumentWaterLevelAlertClassGID),
        New Lorvinix.ShareModule.ValueObject("现场仪表通讯报警", mInstrumentDisconnectAlertClassGID)
    }
    End Function
    Public Sub loadAlertFilter()
        Try
            ' The lock is taken outside the inner Try so that a timeout, which makes
            ' AcquireWriterLock throw, skips the Finally and never releases a lock this thread
            ' does not hold; the outer Catch logs it and the previous list stays in place.
            mRWLockAlertFilter.AcquireWriterLock(10000)
            Try
                Using wDA As Alert_FilterDBAccess = New Alert_FilterDBAccess

                    ' The list is swapped while readers are excluded, so checkAlertFilter sees
                    ' either the old or the new set.
                    mAlertFilter = wDA.mFunctions.getAllList("")
                End Using
            Finally
                mRWLockAlertFilter.ReleaseWriterLock()
            End Try


        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex, "TankAlertFilter.loadAlertFilter")
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when one filter row matches both the object and the alert class; a missing
    ''' or empty filter list gives False, and after a logged exception the function falls off the
    ''' end and returns the Boolean default, False.
    ''' </summary>
    Public Function checkAlertFilter(pObject As Guid, pAlertItem As Guid) As Boolean
        Try
            mRWLockAlertFilter.AcquireReaderLock(10000)
            Try
                If mAlertFilter Is Nothing Then
                    Return False
                End If
                If mAlertFilter.Count = 0 Then
                    Return False
                End If
                Return mAlertFilter.Exists(Function(p) p.fObject = pObject AndAlso p.fAlertItem = pAlertItem)
            Finally
                mRWLockAlertFilter.ReleaseReaderLock()
            End Try
        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex, "TankAlertFilter.checkAlertFilter")
        End Try
    End Function
    ''' <summary>
    ''' Decides whether an alert for a tank is suppressed by checking three scopes in order: a row
    ''' for the tank itself, a row for any group key in the tank's mTankGroup, then a row for
    ''' mAllGID. For example, a row (group G, class C) suppresses class C on every tank whose
    ''' mTankGroup contains G. An unknown tank skips the group step but still honours the
    ''' all-objects row.
    ''' </summary>
    Public Function haveTankAlertFilter(pTankGID As Guid, pAlertItem As Guid) As Boolean
        Try
            mRWLockAlertFilter.AcquireReaderLock(10000)
            Try
                If mAlertFilter Is Nothing Then
                    Return False
                End If
                If mAlertFilter.Count = 0 Then
                    Return False
                End If
                If mAlertFilter.Exists(Function(p) p.fObject = pTankGID AndAlso p.fAlertItem = pAlertItem) Then
                    Return True
                End If
                ' The dictionary is fetched here when empty so the group lookup works even before
                ' run has filled it.
                If _TankList Is Nothing Then
                    _TankList = mModuleMain.mTankFarm.getTankObjectDict(False)
                End If
                If _TankList.ContainsKey(pTankGID) Then
                    Dim wTank As TankBase = _TankList(pTankGID)
                    For Each wItem In wTank.mData.mTankGroup
                        ' checkAlertFilter takes the reader lock again on this thread;
                        ' ReaderWriterLock counts nested reader acquisitions, and each inner
                        ' release pairs with its own acquire, so the outer lock stays held until
                        ' the Finally below.
                        If Me.checkAlertFilter(wItem.Key, pAlertItem) Then
                            Return True
                        End If
                    Next
                End If
                Return Me.checkAlertFilter(mAllGID, pAlertItem)
            Finally
                mRWLockAlertFilter.ReleaseReaderLock()
            End Try
        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex, "TankAlertFilter.checkAlertFilter")
        End Try
    End Function
    '判断是否启用了临时报警
    Public Function haveEnableTempAlert(pTank As TankBase) As Boolean
        ' Returns True when at least one enabled level row for the tank allows temporary
        ' thresholds; the query filters on the tank GID, the "fLevel" entity, fEnabled and
        ' enableTempChangeAlertValue. No match or a logged error gives False.
        Dim Base_Alarms As New List(Of Base_Alarm)
        Try
            mRWLockBaseAlarm.EnterReadLock()
            Try
                '目前系统中关于临时报警只针对液位
                Base_Alarms = mBase_Alarms.Where(Function(p) p.fObjGID = pTank.mGID _
                                                AndAlso p.fAlertEntity = "fLevel" AndAlso p.fEnabled _
                                                   AndAlso p.enableTempChangeAlertValue).ToList
                If Base_Alarms Is Nothing OrElse Base_Alarms.Count = 0 Then
                    Return False
                Else
                    Return True
                End If
            Finally
                mRWLockBaseAlarm.ExitReadLock()
            End Try
        Catch ex As Exception
            mBase.mDebugLog.writeOftenError(Me, ex, "TankAlert.haveEnableTempAlert", "TankAlert.haveEnableTempAlert")
        End Try

        Return False
    End Function
    ''' <summary>
    ''' Offers the operator a chance to adjust temporary level thresholds for one tank. pShowMsgbox
    ''' marks a manual request, which explains each outcome by message box, while the timer path
    ''' stays silent but plays a sound before the dialog. Nothing happens when halted or paused,
    ''' when the tank has no enabled level row allowing temporary thresholds, or when the level is
    ''' at or below the auto empty-lock level.
    ''' </summary>
    Public Sub checkTankAlertCanChangedToTemp(pTank As TankBase, pShowMsgbox As Boolean)
        If mHalt Then
            Return
        End If
        If _isPause Then
            Return
        End If
        '如果报警开启了临时报警，当液位回升时，弹出调整是否调整临时报警的对话框
        Dim Base_Alarms As New List(Of Base_Alarm)
        Try
            mRWLockBaseAlarm.EnterReadLock()
            Try
                Base_Alarms = mBase_Alarms.Where(Function(p) p.fAlertEntity = "fLevel" _
                                                       AndAlso p.fObjGID = pTank.mGID _
                                                       AndAlso p.fEnabled _
                                                       AndAlso p.enableTempChangeAlertValue).ToList
                If Base_Alarms Is Nothing OrElse Base_Alarms.Count = 0 Then
                    ' Returning inside the Try still runs the Finally, so the read lock is
                    ' released before the method exits.
                    Return
                End If
            Finally
                mRWLockBaseAlarm.ExitReadLock()
            End Try
        Catch ex As Exception
            mBase.mDebugLog.writerDebug("TankAlert.checkTankAlertCanChangedToTemp多线程冲突", "TankAlert.mRWLockBaseAlarm")
        End Try

        '如果已经自动锁定空罐液位，则不再弹出框
        If pTank.mData.fLevel.GetValueOrDefault(0) <= pTank.mConfig.underTheLevelAutoEmptyLock Then
            ' A missing level reading counts as 0 in the test above. For example, with
            ' underTheLevelAutoEmptyLock at 0.5 and a level of 0.3, the tank is treated as locked
            ' empty and neither the dialog nor any reset happens; only the manual path tells the
            ' operator why.
            If pShowMsgbox Then
                MsgBox("当前罐的液位已低于自动锁定空罐液位，不需要调整临时报警！", MsgBoxStyle.OkOnly, mBase.appTitle)
            End If
            Return
        End If
        ' Evaluation may already set inTempAlert to False on a matched row before either branch
        ' below runs.
        Dim wResult = checkTankAlertCanChangedToTemp2(Base_Alarms, pTank, pShowMsgbox)

        ' In the handleOK case the matched alert type keeps its temp mode, and every other level alert
        ' on the tank leaves it.
        If wResult.mResult = EMHandleResult.handleOK Then
            ' The dialog runs on its own thread, so clearTempAlert and saveAlertConfig below run
            ' at once rather than after the operator closes it.
            showTempConfigForm(pTank, wResult.mValue, pShowMsgbox)
            '显示完界面要清除掉报警
            clearTempAlert(Base_Alarms, wResult.mValue, wResult.mValue.fAlertType)
            saveAlertConfig()
        ElseIf wResult.mResult = EMHandleResult.handleCancel Then
            ' A handleCancel result that carries an alert still resets temp mode for the whole level
            ' entity.
            If wResult.mValue IsNot Nothing Then
                clearTempAlert(Base_Alarms, wResult.mValue)
                saveAlertConfig()
            End If
            If pShowMsgbox Then
                MsgBox("当前罐的液位不需要调整临时报警！", MsgBoxStyle.OkOnly, mBase.appTitle)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Evaluates the four level alarm types against the current reading and returns the first that
    ''' calls for the dialog; each check reads the tank value afresh through
    ''' checkTankAlertCanChangedToTemp3.
    ''' </summary>
    Public Function checkTankAlertCanChangedToTemp2(pBase_Alarms As List(Of Base_Alarm), pTank As TankBase, Optional pShowMsgbox As Boolean = False) As HandleResult(Of Base_Alarm)
        '检查是否取消了高高报警，
        Dim wAlert As HandleResult(Of Base_Alarm)
        ' Order matters: HH, LL, L, then H. The first result that is not handleCancel wins. If all four
        ' cancel, the H result is returned, and it may still carry an alert for the caller to
        ' clear.
        wAlert = checkTankAlertCanChangedToTemp3(pBase_Alarms, pTank, DalnoLix.Contracts.Base.EnumAlertType.mHH)
        If wAlert.mResult <> EMHandleResult.handleCancel Then
            Return wAlert
        End If
        '检查是否取消了低低报警，
        wAlert = checkTankAlertCanChangedToTemp3(pBase_Alarms, pTank, DalnoLix.Contracts.Base.EnumAlertType.mLL)
        If wAlert.mResult <> EMHandleResult.handleCancel Then
            Return wAlert
        End If

        '检查是否取消了低报警，
        wAlert = checkTankAlertCanChangedToTemp3(pBase_Alarms, pTank, DalnoLix.Contracts.Base.EnumAlertType.mL)
        If wAlert.mResult <> EMHandleResult.handleCancel Then
            Return wAlert
        End If
        '检查是否取消了高报警，
        wAlert = checkTankAlertCanChangedToTemp3(pBase_Alarms, pTank, DalnoLix.Contracts.Base.EnumAlertType.mH)
        If wAlert.mResult <> EMHandleResult.handleCancel Then
            Return wAlert
        End If
        Return wAlert
    End Function
    ''' <summary>
    ''' 该函数的处理逻辑是
    ''' 返回mOK代表要弹配置界面
    ''' 返回mCancel代表继续匹配，带有报警配置时不弹配置界面但是需要消除临时报警
    ''' </summary>
    ''' <param name="pBase_Alarms"></param>
    ''' <param name="pTank"></param>
    ''' <param name="pAlertType"></param>
    ''' <returns></returns>
    Private Function checkTankAlertCanChangedToTemp3(pBase_Alarms As List(Of Base_Alarm), pTank As TankBase, pAlertType As DalnoLix.Contracts.Base.EnumAlertType) As HandleResult(Of Base_Alarm)
        ' Finds the tank's row of the given type and compares the current value of its entity with
        ' it. In temp mode, low types give handleOK while the value is at or below the larger of
        ' tempAlertValue and fAlertValue, and high types while it is at or above the smaller;
        ' otherwise temp mode is left and handleCancel carries the row. A missing tempAlertValue
        ' falls back to fAlertValue, and any other type cancels with the row.
        Dim wAlert As Base_Alarm = pBase_Alarms.Find(Function(p) p.fAlertType = pAlertType)
        '查找配置
        If wAlert IsNot Nothing Then
            Dim wValue As Double = Convert.ToDouble(pTank.mData.getData(wAlert.fAlertEntity))
            If wAlert.inTempAlert Then
                If pAlertType = DalnoLix.Contracts.Base.EnumAlertType.mLL OrElse pAlertType = DalnoLix.Contracts.Base.EnumAlertType.mL Then
                    ' For an L row with fAlertValue 2.0 and tempAlertValue 1.5: a value of 1.2
                    ' matches here, 1.8 matches the next test, and 2.3 falls to the Else and
                    ' leaves temp mode.
                    If wValue <= wAlert.tempAlertValue.GetValueOrDefault(wAlert.fAlertValue) Then
                        Return New HandleResult(Of Base_Alarm)(EMHandleResult.handleOK, wAlert)
                    ElseIf wValue > wAlert.tempAlertValue.GetValueOrDefault(wAlert.fAlertValue) AndAlso wValue <= wAlert.fAlertValue Then
                        Return New HandleResult(Of Base_Alarm)(EMHandleResult.handleOK, wAlert)
                    Else
                        wAlert.inTempAlert = False
                        Return New HandleResult(Of Base_Alarm)(EMHandleResult.handleCancel, wAlert)
                    End If
                ElseIf pAlertType = DalnoLix.Contracts.Base.EnumAlertType.mHH OrElse pAlertType = DalnoLix.Contracts.Base.EnumAlertType.mH Then
                    ' For an H row with fAlertValue 8.0 and tempAlertValue 8.5: 8.7 matches here,
                    ' 8.2 matches the next test, and 7.6 falls to the Else and leaves temp mode.
                    If wValue >= wAlert.tempAlertValue.GetValueOrDefault(wAlert.fAlertValue) Then
                        Return New HandleResult(Of Base_Alarm)(EMHandleResult.handleOK, wAlert)
                    ElseIf wValue < wAlert.tempAlertValue.GetValueOrDefault(wAlert.fAlertValue) AndAlso wValue >= wAlert.fAlertValue Then
                        Return New HandleResult(Of Base_Alarm)(EMHandleResult.handleOK, wAlert)
                    Else
                        wAlert.inTempAlert = False
                        Return New HandleResult(Of Base_Alarm)(EMHandleResult.handleCancel, wAlert)
                    End If
                Else
                    Return New HandleResult(Of Base_Alarm)(EMHandleResult.handleCancel, wAlert)
                End If
            Else
                ' Outside temp mode only the plain threshold counts. A low type that is not
                ' reached cancels with no row attached, while a high type that is not reached
                ' cancels with its row; when every type cancels on an H row, the caller therefore
                ' resets temp mode for the whole level entity.
                If pAlertType = DalnoLix.Contracts.Base.EnumAlertType.mLL OrElse pAlertType = DalnoLix.Contracts.Base.EnumAlertType.mL Then
                    If wValue <= wAlert.fAlertValue Then
                        Return New HandleResult(Of Base_Alarm)(EMHandleResult.handleOK, wAlert)
                    Else
                        Return New HandleResult(Of Base_Alarm)(EMHandleResult.handleCancel)
                    End If
                ElseIf pAlertType = DalnoLix.Contracts.Base.EnumAlertType.mHH OrElse pAlertType = DalnoLix.Contracts.Base.EnumAlertType.mH Then
                    If wValue >= wAlert.fAlertValue Then
                        Return New HandleResult(Of Base_Alarm)(EMHandleResult.handleOK, wAlert)
                    Else
                        Return New HandleResult(Of Base_Alarm)(EMHandleResult.handleCancel, wAlert)
                    End If
                Else
                    Return New HandleResult(Of Base_Alarm)(EMHandleResult.handleCancel, wAlert)
                End If
            End If
        End If
        ' No row of this type exists for the tank, so the result cancels with no row and the next
        ' type is tried.
        Return New HandleResult(Of Base_Alarm)(EMHandleResult.handleCancel)
    End Function

    ''' <summary>
    ''' Clears inTempAlert on every row in the list that shares pAlert's entity, except rows whose
    ''' type equals pExcludeAlarmsType; with the default 0, only a type whose enum value is 0 would
    ''' be kept.
    ''' </summary>
    Private Sub clearTempAlert(pBase_Alarms As List(Of Base_Alarm), pAlert As Base_Alarm, Optional pExcludeAlarmsType As DalnoLix.Contracts.Base.EnumAlertType = 0)
        For Each wItem In pBase_Alarms
            If wItem.fAlertEntity = pAlert.fAlertEntity Then
                If wItem.fAlertType <> pExcludeAlarmsType Then
                    wItem.inTempAlert = False
                End If

            End If

        Next

    End Sub
    ''' <summary>
    ''' Turns temp mode off on every enabled level row of the tank that allows temporary thresholds,
    ''' then saves the whole configuration. When the tank has no such row, the method returns from
    ''' inside the lock and nothing is saved.
    ''' </summary>
    Private Sub clearTempLevelAlert(pTank As TankBase)
        '清除掉所有的Temp报警
        Dim Base_Alarms As New List(Of Base_Alarm)
        Try
            mRWLockBaseAlarm.EnterReadLock()
            Try
                Base_Alarms = mBase_Alarms.Where(Function(p) p.fObjGID = pTank.mGID _
                                                AndAlso p.fAlertEntity = "fLevel" AndAlso p.fEnabled _
                                                   AndAlso p.enableTempChangeAlertValue).ToList
                If Base_Alarms Is Nothing OrElse Base_Alarms.Count = 0 Then
                    Return
                End If

            Finally
                mRWLockBaseAlarm.ExitReadLock()
            End Try
        Catch ex As Exception
            mBase.mDebugLog.writeOftenError(Me, ex, "TankAlert.haveEnableTempAlert", "TankAlert.haveEnableTempAlert")
        End Try
        ' The flags are changed after the read lock is released, on the rows copied out under it.
        Base_Alarms.ForEach(Sub(p) p.inTempAlert = False)

        '保存配置
        saveAlertConfig()
    End Sub

    ''' <summary>
    ''' On the timer path (pShowMsgbox False) the "SENT" sound is played first with argument 3; the
    ''' player is created here if it does not exist yet.
    ''' </summary>
    Private Sub showTempConfigForm(pTank As TankBase, pAlertConfig As Base_Alarm, pShowMsgbox As Boolean)
        '播放声音
        If Not pShowMsgbox Then
            If _soundPlayer Is Nothing Then
                _soundPlayer = New SoundPlayer()
            End If
            _soundPlayer.playSoundDirectory("SENT", 3)
        End If

        ' The tank and the row travel to the new thread as one TwoParameter, so the caller, which
        ' may be the timer handler, is not blocked while the operator decides.
        Dim wThread1 As New Thread(New ParameterizedThreadStart(AddressOf showTempConfigFormSecond))
        wThread1.Start(New TwoParameter(Of TankBase, Base_Alarm)(pTank, pAlertConfig))
    End Sub
    Private Sub showTempConfigFormSecond(pParameter As Object)
        Try
            Dim wPara = CType(pParameter, TwoParameter(Of TankBase, Base_Alarm))
            Dim wForm As New FMTempAlertConfig
            wForm.mTank = wPara.mValue1
            wForm.mAlarmConfig = wPara.mValue2

            ' ShowDialog blocks this worker thread until the operator closes the form, which is
            ' then closed and disposed; any error is logged and the thread ends.
            wForm.ShowDialog()
            wForm.Close()
            wForm.Dispose()
        Catch ex As Exception
            mBase.mDebugLog.writeOftenError("showTempConfigFormSecond error:" + ex.Message, "showTempConfigFormSecond")
        End Try
    End Sub

    '检查所有罐的报警，如果符合自动关闭报警的要求，则完成该报警
    Public Sub checkTankAlertAutoCompleted()
        ' Runs the auto-complete check over every active alert from getActvieAlertList, across all
        ' tanks; it is skipped while halted or paused.
        If mHalt Then
            Return
        End If
        If _isPause Then
            Return
        End If
        Dim wAlarmsList = Me.getActvieAlertList
        checkAutoCompletedInternal(wAlarmsList)
    End Sub
    '检查一个罐的报警，如果符合自动关闭报警的要求，则完成该报警
    Public Sub checkOneTankAlertAutoCompleted(pTank As TankBase)
        ' The same check limited to the active alerts of one tank, which also returns early when
        ' the tank is missing, halted or has no data.
        If mHalt Then
            Return
        End If
        If _isPause Then
            Return
        End If
        If pTank Is Nothing OrElse pTank.mHalt OrElse pTank.mData Is Nothing Then
            Return
        End If
        Dim wAlarmsList = Me.getActvieAlertListByObjGID(pTank.mGID)
        checkAutoCompletedInternal(wAlarmsList)
    End Sub
    ''' <summary>
    ''' Removes an alarm only when its configuration row, found by the alarm's class GID, has
    ''' fAutoEnd set, its object resolves to a tank, the entity value is numeric, and
    ''' ifCanAutoCompleteAlert returns mYes. A null or empty list returns at once.
    ''' </summary>
    Public Sub checkAutoCompletedInternal(pAlarmsList As List(Of DataAlarm))
        If pAlarmsList Is Nothing OrElse pAlarmsList.Count <= 0 Then
            Return
        End If
        Try
            For Each wItem In pAlarmsList
                ' The check and the removal of one alarm both run inside that alarm's mLock; an
                ' error for one alarm is logged by the inner Catch and the loop goes on with the
                ' next.
                SyncLock wItem.mLock
                    Dim wAlertConfig = getAlarmConfigByGID(wItem.fClassGID)
                    If wAlertConfig Is Nothing Then
                        Continue For
                    End If
                    If Not wAlertConfig.fAutoEnd Then
                        Continue For
                    End If
                    '目前只处理液位的自动结束
                    Dim wTank = MyHub.mModuleMain.mTankFarm.getTank(wAlertConfig.fObjGID)
                    If wTank Is Nothing Then
                        Continue For
                    End If
                    Try
                        Dim wValueObject = wTank.mData.getData(wAlertConfig.fAlertEntity)
                        If wValueObject Is Nothing OrElse Not IsNumeric(wValueObject) Then
                            Continue For
                        End If
                        ' ifCanAutoCompleteAlert also updates the row's auto-complete wave start
                        ' time, so the call has a side effect even when it does not return mYes.
                        Dim wCanAuto = Me.ifCanAutoCompleteAlert(wTank, wAlertConfig, Convert.ToDouble(wValueObject))
                        If wCanAuto = EMHandleResult.mYes Then
                            Me.autoRemoveAlertInternal(wItem)
                        Else
                            Continue For
                        End If
                    Catch ex As Exception
                        mBase.mDebugLog.writeOftenError(Me, ex, "TankAlert.checkTankAlertByuserDefind", "TankAlert.checkTankAlertByuserDefind")
                    End Try
                End SyncLock
            Next
        Catch ex As Exception
            mBase.mDebugLog.writerDebug("TankAlert.checkTankAlertAutoCompleted", "TankAlert.mRWLockBaseAlarm")
        End Try

    End Sub

    Private Delegate Sub showAlertBalloonDelegate(pAlertObject As DataAlarm)
    ''' <summary>
    ''' Shows a non-modal balloon for one alert, centred horizontally at the top of the working area
    ''' of the screen holding the main form. From a worker thread it re-posts itself to the UI
    ''' thread with BeginInvoke and returns without waiting.
    ''' </summary>
    Public Sub showAlertBalloon(pAlertObject As DataAlarm)
        Dim wForm As Form = globalMainFormAdapter.getForm
        If wForm.InvokeRequired Then
            Dim wInvoike As New showAlertBalloonDelegate(AddressOf showAlertBalloon)
            wForm.BeginInvoke(wInvoike, New Object() {pAlertObject})
        Else
            Dim wAlertBalloon As New AlertBalloon
            Dim wArea = Screen.GetWorkingArea(wForm)
            Dim wpoint As Point
            ' For example, a working area from 0 to 1920 and a balloon 400 wide give X = 0 + (1920
            ' - 0 - 400) / 2 = 760.
            wpoint.X = wArea.Left + (wArea.Right - wArea.Left - wAlertBalloon.Width) / 2
            wpoint.Y = wArea.Top
            wAlertBalloon.Location = wpoint
            wAlertBalloon.mAlertData = pAlertObject
            wAlertBalloon.Show(False)
        End If
    End Sub

    ''' <summary>
    ''' Set when the operator hides the alert window; while True, new alerts appear as balloons
    ''' instead of reopening the window.
    ''' </summary>
    Public mUserForceCloseForm As Boolean
    ''' <summary>
    ''' Minutes a tank must stay still before the timer offers the temporary-threshold dialog; read
    ''' in init with a default of 10.
    ''' </summary>
    Private showTempAlertMinuteAfterStill As Integer

    ''' <summary>
    ''' Shows or hides the alert window and records the operator action in the user log; hiding also
    ''' sets mUserForceCloseForm so showAlerForm switches to balloons.
    ''' </summary>
    Public Sub setAlertFormVisible(pShow As Boolean)
        If pShow = False Then
            mUserForceCloseForm = True
            mModuleMainForm.hideAlert()
            mBase.mAppLog.addUserLog(EMLogType.mAlert, mModuleMain.getExtendKey, "强制关闭了报警窗体。")
        Else
            mUserForceCloseForm = False
            mModuleMainForm.showAlert()
            mBase.mAppLog.addUserLog(EMLogType.mAlert, mModuleMain.getExtendKey, "打开了报警窗体。")
        End If
    End Sub
    ''' <summary>
    ''' Evaluates every enabled configuration row of one tank against its current data and lets
    ''' createAlert raise alerts. While the tank is empty-locked, L and LL level rows are skipped. A
    ''' row whose entity value is missing or not numeric is skipped, and an error on one row is
    ''' logged without stopping the others.
    ''' </summary>
    Public Sub checkTankAlertByUserDefind(pTank As TankBase)
        If mHalt Then
            Return
        End If
        If _isPause Then
            Return
        End If
        If pTank Is Nothing OrElse pTank.mHalt OrElse pTank.mData Is Nothing Then
            Return
        End If
        Dim Base_Alarms As List(Of Base_Alarm)
        Try
            mRWLockBaseAlarm.EnterReadLock()
            Try
                ' ToList copies the matching rows, so the loop below runs after the read lock is
                ' released.
                Base_Alarms = mBase_Alarms.Where(Function(p) p.fObjGID = pTank.mGID).ToList
                If Base_Alarms Is Nothing OrElse Base_Alarms.Count = 0 Then
                    Return
                End If
            Finally
                mRWLockBaseAlarm.ExitReadLock()
            End Try
            For Each wItem In Base_Alarms
                If wItem.fEnabled Then
                    If pTank.mConfig.emptyLock AndAlso wItem.fAlertEntity = "fLevel" _
                        AndAlso (wItem.fAlertType = DalnoLix.Contracts.Base.EnumAlertType.mLL OrElse wItem.fAlertType = DalnoLix.Contracts.Base.EnumAlertType.mL) Then
                        Continue For
                    End If
                    Try
                        Dim wValueObject = pTank.mData.getData(wItem.fAlertEntity)
                        If wValueObject Is Nothing OrElse Not IsNumeric(wValueObject) Then
                            Continue For
                        End If
                        Me.createAlert(pTank, wItem, Convert.ToDouble(wValueObject))
                    Catch ex As Exception
                        mBase.mDebugLog.writeOftenError(Me, ex, "TankAlert.checkTankAlertByuserDefind", "TankAlert.checkTankAlertByuserDefind")
                    End Try
                End If
            Next
        Catch ex As Exception
            mBase.mDebugLog.writerDebug("TankAlert.checkTankAlertByUserDefind多线程冲突", "TankAlert.mRWLockBaseAlarm")
        End Try

    End Sub
    ''' <summary>
    ''' Reads through reflection the ATAlertFieldAttribute on the TankData property named by the
    ''' alert entity; handleCancel means no such property or no attribute, and handleOK carries the
    ''' attribute.
    ''' </summary>
    Private Function getAlertAttribute(pAlertEntity As String) As HandleResult(Of DalnoLix.Entity.ATAlertFieldAttribute)
        Dim pi = GetType(TankData).GetProperty(pAlertEntity)
        If pi Is Nothing Then
            Return New HandleResult(Of DalnoLix.Entity.ATAlertFieldAttribute)(EMHandleResult.handleCancel)
        End If
        If pi.IsDefined(GetType(DalnoLix.Entity.ATAlertFieldAttribute), True) Then
            Dim attr = CType(Attribute.GetCustomAttribute(pi, GetType(DalnoLix.Entity.ATAlertFieldAttribute)), DalnoLix.Entity.ATAlertFieldAttribute)
            Return New HandleResult(Of DalnoLix.Entity.ATAlertFieldAttribute)(EMHandleResult.handleOK, attr)
        Else
            Return New HandleResult(Of DalnoLix.Entity.ATAlertFieldAttribute)(EMHandleResult.handleCancel)
        End If
    End Function
    ''' <summary>
    ''' Reads the public GlobalProperty field named by the attribute's propertyNameForDynamic from
    ''' the current mGlobalProperty instance; handleCancel means no such field, handleFail a value
    ''' that is not numeric, and handleOK carries the value as a Double.
    ''' </summary>
    Private Function getGlobalPropertyValue(pAlertAttr As DalnoLix.Entity.ATAlertFieldAttribute) As HandleResult(Of Double)
        Dim fi = GetType(GlobalProperty).GetField(pAlertAttr.propertyNameForDynamic)
        If fi Is Nothing Then
            Return New HandleResult(Of Double)(EMHandleResult.handleCancel)
        Else
            Dim wValue = fi.GetValue(mBase.mGlobalProperty)
            If IsNumeric(wValue) Then
                Return New HandleResult(Of Double)(EMHandleResult.handleOK, CDbl(wValue))
            Else
                Return New HandleResult(Of Double)(EMHandleResult.handleFail)
            End If
        End If
    End Function
    ''' <summary>
    ''' Decides whether one row's threshold is crossed by pValue and, once checkWaveComplete agrees,
    ''' adds an alert carrying the value with two decimals. The threshold is tempAlertValue in temp
    ''' mode and fAlertValue otherwise, and a dynamic value may replace either for vapour-pressure
    ''' rows.
    ''' </summary>
    Private Sub createAlert(pTank As TankBase, pBaseRow As Base_Alarm, pValue As Double)
        '重新评估动态值，评估的值和原先的值不一样时，更新数据库，并抛出事件
        Dim wAlertValue As Double
        If pBaseRow.inTempAlert Then
            ' Temp mode expects tempAlertValue to be set; Value throws otherwise, and the caller's
            ' per-row Catch logs it.
            wAlertValue = pBaseRow.tempAlertValue.Value
        Else
            wAlertValue = pBaseRow.fAlertValue
        End If
        Dim wDynamicValue = pBaseRow.dynamicAlertValue
        Dim NewDynamicValue As Double? = Nothing
        Dim wIsChanged As Double

        '动态阈值处理
        If pBaseRow.fAlertEntity = "fVapourPres" AndAlso pBaseRow.enableDynamicChangeAlertValue Then
            ' Only "fVapourPres" rows with dynamic change enabled are adjusted: the offset of the
            ' global value from the attribute's dynamicBaseValue is added to fAlertValue. With
            ' fAlertValue 100, dynamicBaseValue 10 and a global value of 12, the offset is 2 and
            ' the threshold becomes 102, replacing even a temp threshold. When the global value
            ' equals the base, no dynamic value is computed.
            Dim wHandlrResult = getAlertAttribute(pBaseRow.fAlertEntity)
            If wHandlrResult.mResult = EMHandleResult.handleOK Then
                Dim wglobalvalueresult = getGlobalPropertyValue(wHandlrResult.mValue)
                If wglobalvalueresult.mResult = EMHandleResult.handleOK _
                    AndAlso wglobalvalueresult.mValue <> wHandlrResult.mValue.dynamicBaseValue Then
                    wIsChanged = wglobalvalueresult.mValue - wHandlrResult.mValue.dynamicBaseValue
                    NewDynamicValue = pBaseRow.fAlertValue + wIsChanged
                    wAlertValue = NewDynamicValue.Value
                End If
            End If
        End If
        '动态赋值，
        If Not Nullable.Equals(NewDynamicValue, wDynamicValue) Then
            ' Reached whenever the new dynamic value differs from the stored one, including when a
            ' stored value goes back to Nothing because the row is not dynamic or the global value
            ' is back at its base; the row is written to the database and listeners are told the
            ' configuration changed.
            Using wDA As New Base_AlarmDBAccess
                pBaseRow.dynamicAlertValue = NewDynamicValue
                wDA.updateAndSubmit(pBaseRow)
            End Using

            raiseEventBaseConfigChanged()
        End If

        '更换校验值
        Select Case pBaseRow.fAlertType
            ' High types alarm at or above the threshold; leaving the alarm side resets
            ' mWaveBeginTime, so a later crossing is checked from a cleared start time.
            Case DalnoLix.Contracts.Base.EnumAlertType.mHH, DalnoLix.Contracts.Base.EnumAlertType.mH
                If pValue >= wAlertValue Then
                    If Me.checkWaveComplete(pBaseRow) Then
                        Me.addUserDefindAlert(pTank, pBaseRow, pValue.ToString("F2"))
                        pBaseRow.mWaveBeginTime = Nothing
                    End If
                Else
                    pBaseRow.mWaveBeginTime = Nothing
                End If
            Case DalnoLix.Contracts.Base.EnumAlertType.mLL, DalnoLix.Contracts.Base.EnumAlertType.mL
                If pValue <= wAlertValue Then
                    If Me.checkWaveComplete(pBaseRow) Then
                        Me.addUserDefindAlert(pTank, pBaseRow, pValue.ToString("F2"))
                        pBaseRow.mWaveBeginTime = Nothing
                    End If
                Else
                    pBaseRow.mWaveBeginTime = Nothing
                End If
            ' A user-defined row alarms when the value leaves the band fChangeAlertBaseValue plus
            ' or minus fAlertValue: with base 50 and width 5, 44.9 or 55.1 alarms, while 45 and 55
            ' stay inside.
            Case DalnoLix.Contracts.Base.EnumAlertType.mUserDefine
                If pValue < pBaseRow.fChangeAlertBaseValue - pBaseRow.fAlertValue _
                OrElse pValue > pBaseRow.fChangeAlertBaseValue + pBaseRow.fAlertValue Then
                    If Me.checkWaveComplete(pBaseRow) Then
                        Me.addUserDefindAlert(pTank, pBaseRow, pValue.ToString("F2"))
                        pBaseRow.mWaveBeginTime = Nothing
                    End If
                Else
                    pBaseRow.mWaveBeginTime = Nothing
                End If
            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' Tests an active alert against its row from the other side of createAlert's thresholds; mYes
    ''' also needs checkAutoCompleteWaveComplete to agree.
    ''' </summary>
    Private Function ifCanAutoCompleteAlert(pTank As TankBase, pBaseRow As Base_Alarm, pValue As Double) As EMHandleResult
        ' An alert in temp mode never auto-completes. Only mYes lets the caller remove the alarm,
        ' and the Case Else result handleOK does not.
        If pBaseRow.inTempAlert Then
            Return EMHandleResult.handleCancel
        End If
        Dim wAlertValue As Double
        If pBaseRow.enableDynamicChangeAlertValue Then
            ' With dynamic thresholds enabled, the stored dynamicAlertValue is used, or
            ' fAlertValue when none is stored.
            wAlertValue = pBaseRow.dynamicAlertValue.GetValueOrDefault(pBaseRow.fAlertValue)
        Else
            wAlertValue = pBaseRow.fAlertValue
        End If
        ' Inequalities are strict, so a value exactly at the threshold keeps the alert: for an H
        ' row at 10, a reading of 10.0 keeps it and 9.9 may complete it, and a user-defined row
        ' with base 50 and width 5 completes only strictly between 45 and 55. Unlike createAlert,
        ' the dynamic value is taken as stored and not recomputed.
        Select Case pBaseRow.fAlertType
            Case DalnoLix.Contracts.Base.EnumAlertType.mHH, DalnoLix.Contracts.Base.EnumAlertType.mH
                If pValue < wAlertValue Then
                    If Me.checkAutoCompleteWaveComplete(pBaseRow) Then
                        pBaseRow.mAutoCompelteWaveBeginTime = Nothing
                        Return EMHandleResult.mYes
                    End If
                Else
                    pBaseRow.mAutoCompelteWaveBeginTime = Nothing
                End If
            Case DalnoLix.Contracts.Base.EnumAlertType.mLL, DalnoLix.Contracts.Base.EnumAlertType.mL
                If pValue > wAlertValue Then
                    If Me.checkAutoCompleteWaveComplete(pBaseRow) Then
                        pBaseRow.mAutoCompelteWaveBeginTime = Nothing
                        Return EMHandleResult.mYes
                    End If
                Else
                    pBaseRow.mAutoCompelteWaveBeginTime = Nothing
                End If
            Case DalnoLix.Contracts.Base.EnumAlertType.mUserDefine
                If pValue > pBaseRow.fChangeAlertBaseValue - pBaseRow.fAlertValue _
                AndAlso pValue < pBaseRow.fChangeAlertBaseValue + pBaseRow.fAlertValue Then
                    If Me.checkAutoCompleteWaveComplete(pBaseRow) Then
                        pBaseRow.mAutoCompelteWaveBeginTime = Nothing
                        Return EMHandleResult.mYes
                    End If
                Else
                    pBaseRow.mAutoCompelteWaveBeginTime = Nothing
                End If
            Case Else
                Return EMHandleResult.handleOK
        End Select
        Return EMHandleResult.handleCancel
    End Function
    Public Sub New()
        ' Hands the shared database connection to AlertBase.
        MyBase.New(MyHub.mBase.connection)
    End Sub
    ''' <summary>
    ''' Ignores requests once halted or disposed; otherwise plays the sound for the given built-in
    ''' class GID or configuration row GID.
    ''' </summary>
    Public Overrides Sub playSound(pBaseGID As Guid)
        If mHalt Then
            Return
        End If
        If disposedValue Then
            Return
        End If
        playSoundSecond(pBaseGID)
    End Sub
    Private _LockSoundFile As New Object
    Private Sub playSoundSecond(pBaseGID As Guid)
        Try
            ' An empty GID or any built-in class GID plays the bundled ALARM6.WAV once. Any other
            ' GID is looked up as a row's fGID, and if the read lock is not gained within 10
            ' seconds or no row matches, nothing plays.
            If pBaseGID = Guid.Empty OrElse pBaseGID = mFlowAlertClassGID OrElse pBaseGID = mCommPortAlertClassGID OrElse pBaseGID = mInstrumentLevelAlertClassGID OrElse pBaseGID = mInstrumentTemAlertClassGID OrElse pBaseGID = mInstrumentWaterLevelAlertClassGID OrElse pBaseGID = mInstrumentDisconnectAlertClassGID OrElse pBaseGID = mDensityValueErrorAlertClassGID Then
                Dim wWavFile = Application.StartupPath & "\Sound\ALARM6.WAV"
                _soundPlayer.playSound(wWavFile, 1, pBaseGID)
            Else
                Dim wBaseconfig As Base_Alarm = Nothing
                If mRWLockBaseAlarm.TryEnterReadLock(10000) Then
                    Try
                        ' SingleOrDefault throws when two rows share the GID; the outer Catch logs
                        ' it and no sound plays.
                        wBaseconfig = Me.mBase_Alarms.SingleOrDefault(Function(p) p.fGID = pBaseGID)

                    Finally
                        mRWLockBaseAlarm.ExitReadLock()
                    End Try
                End If
                If wBaseconfig IsNot Nothing Then
                    ' A negative fSoundPlayRepeat turns sound off for the row; otherwise an empty
                    ' path or a file that does not exist falls back to the bundled sound with the
                    ' same repeat count.
                    If wBaseconfig.fSoundPlayRepeat >= 0 Then

                        If String.IsNullOrEmpty(wBaseconfig.fSoundFile) OrElse Not System.IO.File.Exists(wBaseconfig.fSoundFile) Then
                            Dim wWavFile = Application.StartupPath & "\Sound\ALARM6.WAV"
                            _soundPlayer.playSound(wWavFile, wBaseconfig.fSoundPlayRepeat, pBaseGID)
                        Else  '播放配置的文件
                            _soundPlayer.playSound(wBaseconfig.fSoundFile, wBaseconfig.fSoundPlayRepeat, pBaseGID)
                        End If
                    End If

                End If

            End If

        Catch ex As Exception
            mBase.mDebugLog.writeOftenError(Me, ex, "TankAlert.PlaySound2", "TankAlert.PlaySound2")
        End Try

    End Sub
    Private _soundPlayer As SoundPlayer
    Private _firstRun As Boolean = True

    ''' <summary>
    ''' False before init has created the player.
    ''' </summary>
    Public ReadOnly Property mSoundPlaying() As Boolean
        Get
            If _soundPlayer Is Nothing Then
                Return False
            Else
                Return _soundPlayer.mSoundPlaying
            End If
        End Get
    End Property
    ''' <summary>
    ''' 关闭所有声音
    ''' </summary>
    ''' <returns>如果不能关闭，传回堵塞字符串</returns>
    Public Overrides Function stopAllSound() As HandleResult(Of String)
        ' Alerts whose config sets disableOperatorCloseSound are collected and passed to the
        ' player. Their count is returned as handleFail so the operator is told why not everything
        ' stopped.
        Dim wList = _soundPlayer.getSoundList()
        Dim wGIDList As New List(Of Guid)
        For Each wItem In wList
            Dim wAlarmConfig = Me.getAlarmConfigByGID(wItem.mGID)
            ' A sound with no configuration row is never added to the list.
            If wAlarmConfig IsNot Nothing AndAlso wAlarmConfig.disableOperatorCloseSound Then
                wGIDList.Add(wAlarmConfig.mGID)
            End If
        Next
        _soundPlayer.stopAllSound(wGIDList)
        If wGIDList IsNot Nothing AndAlso wGIDList.Count > 0 Then
            Return New HandleResult(Of String)(EMHandleResult.handleFail, String.Format("有{0}个报警，不允许操作员消音", wGIDList.Count))
        Else
            Return New HandleResult(Of String)(EMHandleResult.handleOK)
        End If
    End Function
    Public Overrides Sub stopOneSound(pSoundKey As Guid)
        _soundPlayer.stopOneSound(pSoundKey)
    End Sub
    ''' <summary>
    ''' Removes the active alert of this class on this object through autoRemoveAlert with an empty
    ''' entity; the first overload fixes the type to mNegative, the second takes the type from the
    ''' caller.
    ''' </summary>
    Public Sub removeInstrumentAlert(pClassGID As Guid, pObjectGID As Guid)
        autoRemoveAlert("", pClassGID, pObjectGID, DalnoLix.Contracts.Base.EnumAlertType.mNegative, DalnoLix.Contracts.Base.StatusEnum.mActive)
    End Sub
    Public Sub removeInstrumentAlert(pClassGID As Guid, pAlertType As DalnoLix.Contracts.Base.EnumAlertType, pObjectGID As Guid)
        autoRemoveAlert("", pClassGID, pObjectGID, pAlertType, DalnoLix.Contracts.Base.StatusEnum.mActive)
    End Sub
    ''' <summary>
    ''' Builds a user-defined alert from a configuration row, appending a temporary-alert marker to
    ''' the subject while the row is in temp mode, and passes it to addAlert under the tank's name
    ''' and GID with the row's fGID as class. A missing tank is ignored.
    ''' </summary>
    Public Sub addUserDefindAlert(pTank As TankBase, pBaseRow As Base_Alarm, pAlertValue As String)
        If pTank Is Nothing Then
            Return
        End If
        If pTank.mMainGauge IsNot Nothing Then
            Dim wAddress = pTank.mMainGauge.mAddress
        End If
        Dim wAlertSubject As String
        If pBaseRow.inTempAlert Then
            wAlertSubject = pBaseRow.fAlertSubject + " (临时报警)"
        Else
            wAlertSubject = pBaseRow.fAlertSubject
        End If
        addAlert(DalnoLix.Contracts.Base.EnumAlertSource.mUserDefine, pBaseRow.fAlertEntity, wAlertSubject, _
                 pBaseRow.fAlertContent, pAlertValue,
            pBaseRow.fAlertType, pTank.mTankName, pTank.mGID, pBaseRow.fGID)
    End Sub
    ''' <summary>
    ''' Each add path below first asks the module's alert instance whether a filter suppresses the
    ''' class for the tank, its groups or all objects, and drops a suppressed alert silently; gauge
    ''' alerts go under the service source with no entity.
    ''' </summary>
    Public Sub addGaugeAlert(pTankGID As Guid, pAlertSubject As String, pAlertContent As String, pAlertValue As String, _
                             pAlertType As DalnoLix.Contracts.Base.EnumAlertType, pObjectName As String, pObjectGID As Guid, pClassGID As Guid)
        If MyHub.mModuleMain.mAlert.haveTankAlertFilter(pTankGID, pClassGID) Then
            Return
        End If
        addAlert(DalnoLix.Contracts.Base.EnumAlertSource.mService, "", pAlertSubject, pAlertContent, pAlertValue,
                                pAlertType, pObjectName, pObjectGID, pClassGID)
    End Sub
    Public Sub addTankMonitorAlert(pTankGID As Guid, pAlertEntity As String, pAlertSubject As String, pAlertContent As String,
                        pAlertValue As String, pAlertType As DalnoLix.Contracts.Base.EnumAlertType, pObjectName As String, pClassGID As Guid)
        If MyHub.mModuleMain.mAlert.haveTankAlertFilter(pTankGID, pClassGID) Then
            Return
        End If
        addAlert(DalnoLix.Contracts.Base.EnumAlertSource.mTankMonitor, pAlertEntity, pAlertSubject, pAlertContent, pAlertValue, pAlertType, pObjectName, pTankGID, pClassGID)
    End Sub
    ''' <summary>
    ''' Communication alerts are checked only against the all-objects filter and always use the
    ''' communication-port class.
    ''' </summary>
    Public Sub addCommAlert(pAlertSubject As String, pAlertContent As String,
                        pAlertValue As String, pAlertType As DalnoLix.Contracts.Base.EnumAlertType, pObjectName As String,
                        pObjGID As Guid)
        If MyHub.mModuleMain.mAlert.haveTankAlertFilter(mAllGID, mCommPortAlertClassGID) Then
            Return
        End If
        addAlert(DalnoLix.Contracts.Base.EnumAlertSource.mTankMonitor, "", pAlertSubject, pAlertContent, pAlertValue, pAlertType, pObjectName, pObjGID, mCommPortAlertClassGID)
    End Sub
    ''' <summary>
    ''' Global alerts belong to no object, so they are stored with Guid.Empty and the subject is
    ''' passed as both subject and content.
    ''' </summary>
    Public Sub addGlobalAlert(pAlertSubject As String,
                              pAlertValue As String, pAlertType As DalnoLix.Contracts.Base.EnumAlertType, pObjectName As String,
                              pClassGID As Guid)
        If MyHub.mModuleMain.mAlert.haveTankAlertFilter(mAllGID, pClassGID) Then
            Return
        End If
        addAlert(DalnoLix.Contracts.Base.EnumAlertSource.mTankMonitor, "", pAlertSubject, pAlertSubject, pAlertValue, pAlertType, pObjectName, Guid.Empty, pClassGID)
    End Sub

    ''' <summary>
    ''' Replaces mBase_Alarms with the module's rows from the database under the write lock, so no
    ''' reader sees the swap half done; on a logged failure the old list stays.
    ''' </summary>
    Public Sub loadBaseAlert()
        Try
            mRWLockBaseAlarm.EnterWriteLock()
            Try
                Using wdal = New Base_AlarmDBAccess

                    Me.mBase_Alarms = wdal.getModuleAlert()
                End Using


            Finally
                mRWLockBaseAlarm.ExitWriteLock()
            End Try


        Catch ex As Exception
            mBase.mDebugLog.writerError("TankAlert.loadBaseAlert", ex, "mRWLockBaseAlarm")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the whole in-memory configuration list back to the database; a read lock suffices
    ''' because the list reference is not replaced here, and it keeps loadBaseAlert from swapping
    ''' the list mid-write.
    ''' </summary>
    Public Sub saveAlertConfig()
        Try
            mRWLockBaseAlarm.EnterReadLock()
            Try
                Using wdal = New Base_AlarmDBAccess
                    wdal.submit(Me.mBase_Alarms, "")
                End Using
            Finally
                mRWLockBaseAlarm.ExitReadLock()
            End Try
        Catch ex As Exception
            mBase.mDebugLog.writerError("TankAlert.saveAlertConfig", ex, "mRWLockBaseAlarm")
        End Try
    End Sub
    ''' <summary>
    ''' Returns a copy of the enabled rows of one tank for one entity, excluding user-defined rows;
    ''' after a logged error the function returns Nothing.
    ''' </summary>
    Public Function getBaseAlertListByAlertProperty(pTankGID As Guid, pAlertProperty As String) As List(Of Base_Alarm)
        Try
            mRWLockBaseAlarm.EnterReadLock()
            Try
                Dim wAlertList = Me.mBase_Alarms.Where(
                    Function(p) p.fObjGID = pTankGID AndAlso p.fAlertEntity = pAlertProperty _
                    AndAlso p.fAlertType <> DalnoLix.Contracts.Base.EnumAlertType.mUserDefine AndAlso p.fEnabled).ToList()
                Return wAlertList
            Finally
                mRWLockBaseAlarm.ExitReadLock()
            End Try
        Catch ex As Exception
            mBase.mDebugLog.writerError("TankAlert.getBaseAlertList", ex, "mRWLockBaseAlarm")
        End Try
    End Function
    ''' <summary>
    ''' The sound player must exist before any sound call, and configuration, alert data and filters
    ''' are loaded before mInitOK is set; the still-minutes setting read here is used by the timer
    ''' handler.
    ''' </summary>
    Public Overrides Function init() As HandleResult
        Me._MyEvent = mModuleMain.mEvent

        _soundPlayer = New SoundPlayer
        loadBaseAlert()
        loadDataAlert()
        Me.loadAlertFilter()
        Me._GlobalEvent = mBase.mGlobalEvent
        Dim wAppConfigProxy = New AppConfigProxy()
        showTempAlertMinuteAfterStill = wAppConfigProxy.getModuleSettingValue(ExtendModuleEnum.tankMonitor, "showTempAlertMinuteAfterStill", 10)
        mInitOK = True

        Return Lorvinix.ShareModule.HandleResult.mOKResult
    End Function
    ''' <summary>
    ''' Attaches run-state and config-change handlers to every tank in _TankList and a change
    ''' handler to the global properties; breakEvent removes exactly these, and calling this twice
    ''' without breakEvent would attach each handler twice.
    ''' </summary>
    Private Sub bindEvent()
        If _TankList IsNot Nothing Then
            For Each wTank In _TankList.Values
                AddHandler wTank.eRunStateChanged, AddressOf tankRunStateChanged
                AddHandler wTank.eConfigChanged, AddressOf tankConfigChanged
            Next

        End If
        If mBase.mGlobalProperty IsNot Nothing Then
            AddHandler mBase.mGlobalProperty.PropertyChanged, AddressOf globalPropertyChanged
        End If
    End Sub
    Private Sub breakEvent()
        If _TankList IsNot Nothing Then
            For Each wTank In _TankList.Values
                RemoveHandler wTank.eRunStateChanged, AddressOf tankRunStateChanged
                RemoveHandler wTank.eConfigChanged, AddressOf tankConfigChanged
            Next

        End If
        If mBase.mGlobalProperty IsNot Nothing Then
            RemoveHandler mBase.mGlobalProperty.PropertyChanged, AddressOf globalPropertyChanged
        End If
    End Sub
    ''' <summary>
    ''' Refuses to start while the system configuration is incomplete. Otherwise it builds the tank
    ''' dictionary if needed, binds events and starts the timer, which fires every 10,000 ms because
    ''' AutoReset defaults to True, then clears the pause and halt flags.
    ''' </summary>
    Public Overrides Function run() As HandleResult
        '配置不完整，不允许运行
        If Not mBase.mGlobalProperty.mSystemConfigOK Then
            Return HandleResult.mCancelResult
        End If

        If _TankList Is Nothing Then
            _TankList = mModuleMain.mTankFarm.getTankObjectDict(False)
        End If
        bindEvent()
        _Timer = New Timers.Timer(10000)
        _Timer.Start()
        _isPause = False
        mHalt = False
        Return HandleResult.mOKResult
    End Function
    ''' <summary>
    ''' A reader-lock wait longer than one second returns False, so False means either no alerts in
    ''' memory or a busy list.
    ''' </summary>
    Public Function haveAlert() As Boolean
        If mHalt Then
            Return False
        End If
        Try
            If mRWLockDataAlert.TryEnterReadLock(1000) Then
                Try
                    If mData_Alarms.Count > 0 Then
                        Return True
                    Else
                        Return False
                    End If
                Finally
                    mRWLockDataAlert.ExitReadLock()
                End Try
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Like haveAlert but counts only alerts whose status is mActive; errors are logged and
    ''' reported as False.
    ''' </summary>
    Public Function haveActiveAlert() As Boolean
        If mHalt Then
            Return False
        End If
        Try
            If mRWLockDataAlert.TryEnterReadLock(1000) Then
                Try
                    If mData_Alarms.Any(Function(p) p.fStatus = DalnoLix.Contracts.Base.StatusEnum.mActive) Then
                        Return True
                    Else
                        Return False
                    End If
                Finally
                    mRWLockDataAlert.ExitReadLock()
                End Try
            Else
                Return False
            End If
        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex, "TankAlert.haveActiveAlert")
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Ignored while halted or paused; otherwise the base class handles the alert first, then the
    ''' alert window or a balloon is shown.
    ''' </summary>
    Public Overrides Sub raiseAlert(pAlert As DataAlarm)
        If mHalt Then
            Return
        End If
        If _isPause Then
            Return
        End If
        MyBase.raiseAlert(pAlert)
        Me.showAlerForm(pAlert)
    End Sub
    Private Delegate Sub showAlertFormDelegate(pAlert As DataAlarm)
    ''' <summary>
    ''' Falls back to a balloon when the operator has hidden the alert window. Otherwise the call is
    ''' posted to the UI thread when needed, where the window is taken from the main form and shown
    ''' through the module's alert instance, which also writes a user log entry.
    ''' </summary>
    Public Sub showAlerForm(pAlert As DataAlarm)
        If mHalt Then
            Return
        End If

        If mUserForceCloseForm Then
            showAlertBalloon(pAlert)
        Else
            Dim wform = globalMainFormAdapter.getForm
            If wform.InvokeRequired Then
                Dim wInvoike As New showAlertFormDelegate(AddressOf showAlerForm)
                wform.BeginInvoke(wInvoike, New Object() {pAlert})
            Else
                Me.mAlertForm = mModuleMainForm.xAlertShow
                mModuleMain.mAlert.setAlertFormVisible(True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' 该数据将会清空内存数据表中emathandled为true的数据
    ''' </summary>
    ''' <returns></returns>
    Public Function getHistoryStatistic() As List(Of DataAlarm)
        Using wDA As New DataAlarmDA
            Return wDA.getHistoryStatistics
        End Using
    End Function
    ' 检测冗余的调用
    Private disposedValue As Boolean = False
    ''' <summary>
    ''' On explicit disposal, alert data is saved, sound is halted and events are detached before
    ''' the still-tank dictionary is dropped and the timer stopped; mHalt is set along the way so
    ''' handlers that fire meanwhile return early. disposedValue makes a second call skip the
    ''' cleanup while still reaching the base Dispose.
    ''' </summary>
    Protected Overrides Sub Dispose(disposing As Boolean)

        If Not disposedValue Then
            If disposing Then
                saveDataAlert()
                If _soundPlayer IsNot Nothing Then
                    _soundPlayer.mHalt = True
                End If

                Me.breakEvent()

                ' 释放其他状态(托管对象)。
                _rwlockCheckTempAlertTank.EnterWriteLock()
                ' The write lock waits until a running timer tick leaves its upgradeable read
                ' lock, so the dictionary is not set to Nothing while a tick is walking it.
                Try
                    If Me._checkTempAlertTank IsNot Nothing Then
                        _checkTempAlertTank.Clear()

                    End If
                    _checkTempAlertTank = Nothing
                Finally
                    _rwlockCheckTempAlertTank.ExitWriteLock()
                End Try
                mHalt = True
                If _Timer IsNot Nothing Then
                    _Timer.Stop()
                    _Timer.Dispose()
                End If
                _Timer = Nothing
                mAlertForm = Nothing
                _GlobalEvent = Nothing

                If _TankList IsNot Nothing Then
                    _TankList.Clear()
                End If
                If _soundPlayer IsNot Nothing Then
                    _soundPlayer.Dispose()
                End If

            End If
            _MyEvent = Nothing
            _TankList = Nothing
            _soundPlayer = Nothing
        End If
        disposedValue = True
        MyBase.Dispose(disposing)
    End Sub
    ''' <summary>
    ''' Set while a tick runs; a tick that fires before the previous one has finished returns at
    ''' once instead of overlapping.
    ''' </summary>
    Dim _timerLock As Boolean = False

    ''' <summary>
    ''' On the server each tick may clear handled alerts and then checks the tanks queued in
    ''' _checkTempAlertTank; on a client it reloads alert data and raises an update. Errors are
    ''' logged, and the guard flag is cleared in the Finally.
    ''' </summary>
    Private Sub _Timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles _Timer.Elapsed
        If mHalt Then
            Return
        End If

        If _timerLock Then
            Return
        End If
        Try
            _timerLock = True
            If mBase.mLocalIsServer Then
                If mModuleMain.mProperty.mHandledAlertDelayClear Then
                    clearAlertData(True)
                End If
                ' The upgradeable read lock lets the tick walk the dictionary and later upgrade to
                ' a write lock for removal; due tanks are gathered first because a Dictionary
                ' cannot change while it is being enumerated. A tank that went still at time T is
                ' handled on the first tick at or after T plus showTempAlertMinuteAfterStill
                ' minutes, such as T plus 10 with the default.
                _rwlockCheckTempAlertTank.EnterUpgradeableReadLock()
                Try
                    If _checkTempAlertTank IsNot Nothing Then

                        Dim wList As New List(Of TankBase)
                        For Each wItem In _checkTempAlertTank
                            Dim wTimeSpan = DateTime.Now.Subtract(wItem.Value)
                            If wTimeSpan.TotalMinutes >= showTempAlertMinuteAfterStill Then
                                ' Each due tank is offered the check once and then dropped from
                                ' the queue, so it comes back only when it enters the still state
                                ' again.
                                checkTankAlertCanChangedToTemp(wItem.Key, False)
                                wList.Add(wItem.Key)
                            End If
                        Next
                        If wList.Count > 0 Then
                            _rwlockCheckTempAlertTank.EnterWriteLock()
                            Try
                                For Each wKey In wList
                                    _checkTempAlertTank.Remove(wKey)
                                Next
                            Finally
                                _rwlockCheckTempAlertTank.ExitWriteLock()
                            End Try
                        End If

                    End If

                Finally
                    _rwlockCheckTempAlertTank.ExitUpgradeableReadLock()
                End Try
            Else
                updateClientAlert()
            End If
        Catch ex As Exception
            mBase.mDebugLog.writeOftenError(Me, ex, "TankAlert.Timer", "TankAlert.Timer")
        Finally
            _timerLock = False
        End Try

    End Sub
    ''' <summary>
    ''' Reloads alert data and raises the update event with no specific alert.
    ''' </summary>
    Private Sub updateClientAlert()
        Me.loadDataAlert()
        Me.raiseUpdateAlert(Nothing)
    End Sub
    Private Sub _GlobalEvent_globalStatusChange(sender As Object, e As GlobalStatusChangedEventArgs) Handles _GlobalEvent.globalStatusChange
        If mHalt Then
            Return
        End If


    End Sub

    Public Overrides Function suspend() As SuccessFailResult
        ' Detaches tank and global-property handlers before the base suspends; comeback binds them
        ' again.
        breakEvent()

        Return MyBase.suspend()
    End Function
    ''' <summary>
    ''' Reloads configuration, rebuilds the tank dictionary from the tank farm, announces the
    ''' configuration change and binds events to the new tanks before unpausing. It expects suspend
    ''' to have run first, since nothing here removes handlers still bound to the old tanks.
    ''' </summary>
    Public Overrides Function comeback() As SuccessFailResult
        Me.loadBaseAlert()
        If Me._TankList IsNot Nothing Then
            Me._TankList.Clear()
            Me._TankList = Nothing
        End If

        _TankList = mModuleMain.mTankFarm.getTankObjectDict(False)
        Me.raiseEventBaseConfigChanged()
        bindEvent()
        _isPause = False
        Return SuccessFailResult.mSuccessResult
    End Function
    ''' <summary>
    ''' Global property values can shift dynamic thresholds, so any change re-evaluates every tank.
    ''' </summary>
    Private Sub globalPropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
        If mHalt Then
            Return
        End If
        If _isPause Then
            Return
        End If
        If _TankList IsNot Nothing Then
            For Each wTank In _TankList.Values
                '检查使用了全局属性的报警
                checkTankAlertByUserDefind(wTank)
            Next
            '检查自动完成的报警，放在一起做，罐完成自动报警之后容易重复
            checkTankAlertAutoCompleted()
        End If

    End Sub
    ''' <summary>
    ''' Tanks that have entered the still state, keyed by tank object, with the time they entered
    ''' it; tankRunStateChanged fills it and the timer handler drains it, both under
    ''' _rwlockCheckTempAlertTank.
    ''' </summary>
    Private _checkTempAlertTank As New Dictionary(Of TankBase, DateTime)
    Private _rwlockCheckTempAlertTank As New System.Threading.ReaderWriterLockSlim
    ''' <summary>
    ''' Queues a tank only when its set run state is auto or still and the event reports a move into
    ''' still from another state. A tank already queued keeps its first time, and if the write lock
    ''' cannot be gained within 3 seconds the event is dropped.
    ''' </summary>
    Private Sub tankRunStateChanged(sender As Object, e As TankWorkStateChangedEventArgs)
        If TypeOf sender Is TankBase Then
            Dim wTank As TankBase = CType(sender, TankBase)
            If wTank.mRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.auto OrElse wTank.mRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.still Then
                If e.mAfterState = DalnoLix.ShareModule.EnumTankWorkState.still _
                AndAlso e.mBeforeState <> DalnoLix.ShareModule.EnumTankWorkState.still Then
                    If _rwlockCheckTempAlertTank.TryEnterWriteLock(3 * 1000) Then
                        Try
                            If Not _checkTempAlertTank.ContainsKey(wTank) Then
                                _checkTempAlertTank.Add(wTank, DateTime.Now)
                            End If

                        Finally
                            _rwlockCheckTempAlertTank.ExitWriteLock()
                        End Try
                    End If
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' When a tank is switched to empty lock, clearTempLevelAlert turns off temp mode on all its
    ''' level rows and saves the configuration.
    ''' </summary>
    Private Sub tankConfigChanged(sender As Object, e As TankBaseChangedEventArgs)
        If e Is Nothing OrElse e.mTank Is Nothing Then
            Return
        End If
        If e.mTank.mConfig.emptyLock Then
            '清除掉所有的Temp报警
            clearTempLevelAlert(e.mTank)
        End If
    End Sub

End Class

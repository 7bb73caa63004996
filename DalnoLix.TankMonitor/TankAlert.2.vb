' Holds the alarm definitions, the active alarm records and the alert filters in memory, and turns
' tank readings into alerts and alert sounds. Tank values reach checkTankAlertByUserDefind, and
' createAlert compares them with each enabled definition. Hits go through addUserDefindAlert and
' addAlert to the base class, then raise global events and open the alert form. Sounds run on
' delegate threads keyed by alarm GID, and the shared GID list is the signal that keeps each one
' looping. init must run before run, and restart chains disposeForRestart, init and run so the
' same instance can be reused.
Imports Lorvinix.DBProxy
Imports System.Threading
Imports System.Timers

Public Class TankAlert : Inherits AlertBase : Implements ICaptain

    Protected WithEvents _Timer As System.Timers.Timer
    Private WithEvents _GlobalEvent As GlobalEvent

    ''' <summary>
    ''' Tank readings are ignored while the object is halted or suspended.
    ''' </summary>
    Public Sub checkTankAlertByUserDefind(ByVal pTank As TankBase)
        If _Halt = True Then Exit Sub
        If _isRun = False Then Exit Sub
        Try
            Dim BaseAlarmList As List(Of Base_Alarm)
            mRWLockBaseAlarm.EnterReadLock()
            Try
                ' ToList copies the matching definitions so the loop below runs without holding
                ' the read lock. Exit Sub here still releases the lock through the Finally block.
                BaseAlarmList = mBase_Alarms.Where(Function(p) p.fObjGID = pTank.mGID).ToList
                If BaseAlarmList Is Nothing OrElse BaseAlarmList.Count = 0 Then Exit Sub
            Finally
                mRWLockBaseAlarm.ExitReadLock()
            End Try

            Dim Value As Double
            ' An error on one definition is logged and the loop moves on to the next one.
            For Each BaseAlerm In BaseAlarmList
                If BaseAlerm.fEnabled = False Then Continue For
                Try
                    ' A definition is checked only when the tank can supply a value for its
                    ' entity.
                    If pTank.getTankValueByEntity(BaseAlerm.fAlertEntity, Value) = True Then
                        createAlert(BaseAlerm, Value)
                    End If
                Catch ex As Exception
                    mDebugLog.writerError("TankAlert.checkTankAlertByuserDefind", ex)
                End Try
            Next
        Catch ex As Exception
            ' Any failure outside the per-definition handler, including lock errors, is only
            ' written to the debug log.
            mDebugLog.writerDebug("TankAlert.checkTankAlertByUserDefind多线程冲突", "TankAlert.mRWLockBaseAlarm")
        End Try
    End Sub

    ''' <summary>
    ''' The wave is used as an absolute margin, so its sign does not matter.
    ''' </summary>
    Private Sub createAlert(ByVal pBaseRow As Base_Alarm, ByVal pValue As Double)
        Select Case CType(pBaseRow.fAlertType, DalnoLix.Contracts.Base.EnumAlertType)
            Case DalnoLix.Contracts.Base.EnumAlertType.上上限, DalnoLix.Contracts.Base.EnumAlertType.上限
                ' Both upper types trigger at the limit plus the margin, inclusive. For example,
                ' fAlertValue 80 with fAlertValueWave -2 triggers at 82 or more, and 81.9 does
                ' not.
                If pValue >= pBaseRow.fAlertValue + Math.Abs(pBaseRow.fAlertValueWave) Then
                    ' The value is passed as text with two decimals, so 82.456 becomes "82.46".
                    addUserDefindAlert(pBaseRow, pValue.ToString("F2"))
                End If

            Case DalnoLix.Contracts.Base.EnumAlertType.下下限, DalnoLix.Contracts.Base.EnumAlertType.下限
                ' Both lower types trigger at the limit minus the margin, inclusive. For example,
                ' 20 with a wave of 2 triggers at 18 or less.
                If pValue <= pBaseRow.fAlertValue - Math.Abs(pBaseRow.fAlertValueWave) Then
                    addUserDefindAlert(pBaseRow, pValue.ToString("F2"))
                End If

            Case DalnoLix.Contracts.Base.EnumAlertType.正负波动
                ' The band check is exclusive. With fAlertValue 50 and a wave of 3, only values
                ' below 47 or above 53 alert, so 47 and 53 themselves do not.
                If pValue < pBaseRow.fAlertValue - Math.Abs(pBaseRow.fAlertValueWave) OrElse pValue > pBaseRow.fAlertValue + Math.Abs(pBaseRow.fAlertValueWave) Then
                    addUserDefindAlert(pBaseRow, pValue.ToString("F2"))
                End If

        End Select
    End Sub

    Public Sub New()
        ' The base class gets the shared connection from mBase.
        MyBase.New(mBase.connection)
    End Sub

    ''' <summary>
    ''' When False, checkTankAlertByUserDefind does nothing. run sets it and suspend clears it.
    ''' </summary>
    Private _isRun As Boolean = False

    Private _LockSoundList As New Object()
    ''' <summary>
    ''' GIDs of sounds that are queued or playing. Removing a GID tells its loop in playSound3 to
    ''' stop.
    ''' </summary>
    Private _PlaySoundAsyncObjectList As New List(Of Guid)
    ''' <summary>
    ''' Held around each playback so only one sound plays at a time across all sound threads.
    ''' </summary>
    Private _LockSoundFile As New Object()
    Private _SoundPlaying As Boolean = False
    Private _StopSoundImmediately As Boolean = False
    Public Overrides Sub playSound(ByVal pBaseGID As Guid)
        ' A sound already queued for this GID is not started again. The check is repeated under
        ' the lock below.
        If _PlaySoundAsyncObjectList.Contains(pBaseGID) = True Then Exit Sub
        ' While an earlier playback delegate is still set, the call waits one second before
        ' queueing.
        If _PlaySoundDelegate IsNot Nothing Then
            Thread.Sleep(1000)
        End If

        SyncLock _LockSoundList
            If _PlaySoundAsyncObjectList.Contains(pBaseGID) = True Then Exit Sub
            _PlaySoundDelegate = New PlaySoundHandler(AddressOf playSound2)
            _PlaySoundAsyncObjectList.Add(pBaseGID)
            ' playSound2 runs on a pool thread, and soundStoped receives the GID as AsyncState
            ' when it ends.
            _PlaySoundResult = _PlaySoundDelegate.BeginInvoke(pBaseGID, AddressOf soundStoped, pBaseGID)
        End SyncLock

    End Sub

    Private Sub playSound2(ByVal pBaseGID As Guid)
        Try
            ' Each new playback clears the stop flag, so stopAllSound only affects sounds already
            ' running.
            _StopSoundImmediately = False
            ' Guid.Empty plays the default alarm file once instead of a configured sound.
            If pBaseGID = Guid.Empty Then
                Dim SoundFile As String = Application.StartupPath & "\Sound\ALARM8.WAV"
                playSound3(SoundFile, 1, pBaseGID)
                Exit Sub
            End If

            Dim BaseAlerm As Base_Alarm = Nothing
            ' If the read lock is not obtained within ten seconds, BaseAlerm stays Nothing and
            ' nothing plays. SingleOrDefault throws on duplicate GIDs, and the error is logged.
            If mRWLockBaseAlarm.TryEnterReadLock(10000) = True Then
                Try
                    BaseAlerm = mBase_Alarms.SingleOrDefault(Function(p) p.fGID = pBaseGID)
                Finally
                    mRWLockBaseAlarm.ExitReadLock()
                End Try
            End If

            If BaseAlerm IsNot Nothing Then
                ' A repeat count of 0 means endless looping in playSound3, and negative counts
                ' play nothing.
                If BaseAlerm.fSoundPlayRepeat >= 0 Then
                    playSound3(BaseAlerm.fSoundFile, BaseAlerm.fSoundPlayRepeat, pBaseGID)
                End If
            End If

        Catch ex As Exception
            mDebugLog.writerError("TankAlert.PlaySound2", ex)
        End Try
    End Sub

    Public ReadOnly Property mSoundPlaying As Boolean
        Get
            Return _SoundPlaying
        End Get
    End Property

    ''' <summary>
    ''' A count of 3 plays three times: it decrements to 2, 1 and 0, and the loop ends once the
    ''' count is no longer above 0.
    ''' </summary>
    Private Sub playSound3(ByVal pSoundFile As String, ByVal pLoopNumber As Integer, ByVal pKey As Guid)
        Dim LoopForever As Boolean = False
        If pLoopNumber = 0 Then
            LoopForever = True
        ElseIf pLoopNumber < 0 Then
            Exit Sub
        End If

        ' A missing configured file falls back to the default alarm file.
        If My.Computer.FileSystem.FileExists(pSoundFile) = False Then
            pSoundFile = Application.StartupPath & "\Sound\ALARM8.WAV"
        End If

        Do
            If LoopForever = False Then
                pLoopNumber -= 1
            End If

            If My.Computer.FileSystem.FileExists(pSoundFile) Then
                SyncLock _LockSoundFile
                    SyncLock _LockSoundList
                        ' The loop ends once the key has left the list, which stopOneSound,
                        ' soundStoped or Dispose cause.
                        If _PlaySoundAsyncObjectList.Contains(pKey) = False Then Exit Do
                    End SyncLock
                    If _StopSoundImmediately = True Then Exit Do
                    _SoundPlaying = True
                    ' WaitToComplete blocks this thread until the file finishes, while
                    ' _LockSoundFile is held.
                    My.Computer.Audio.Play(pSoundFile, Microsoft.VisualBasic.AudioPlayMode.WaitToComplete)
                End SyncLock
            Else
                mDebugLog.writerDebug("播放报警声音时，无法找到声音文件，" & "声音文件" & pSoundFile & "不存在")
                Exit Do
            End If
        Loop While pLoopNumber > 0 OrElse LoopForever = True
    End Sub

    ''' <summary>
    ''' Runs on the playback thread when playSound2 returns. It drops the GID and recomputes
    ''' _SoundPlaying from the sounds that remain.
    ''' </summary>
    Public Sub soundStoped(ByVal pResult As IAsyncResult)
        If pResult.IsCompleted = True Then
            Dim Key As Guid = CType(pResult.AsyncState, Guid)
            SyncLock _LockSoundList
                If _PlaySoundAsyncObjectList.Contains(Key) = True Then _PlaySoundAsyncObjectList.Remove(Key)
                _SoundPlaying = _PlaySoundAsyncObjectList.Count > 0
            End SyncLock
            _PlaySoundResult = Nothing
            ' Clearing the delegate stops later playSound calls from waiting their one-second
            ' delay.
            _PlaySoundDelegate = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Stops the current clip, and the flag makes every running loop exit before its next playback.
    ''' </summary>
    Public Overrides Sub stopAllSound()
        _StopSoundImmediately = True
        My.Computer.Audio.Stop()
    End Sub

    ''' <summary>
    ''' The current clip finishes, and the loop for this key then stops at its next check.
    ''' </summary>
    Public Overrides Sub stopOneSound(ByVal pSoundKey As System.Guid)
        SyncLock _LockSoundList
            If _PlaySoundAsyncObjectList.Contains(pSoundKey) = True Then _PlaySoundAsyncObjectList.Remove(pSoundKey)
        End SyncLock
    End Sub

    Public Sub removeInstrumentAlert(ByVal pClassGID As Guid, ByVal pObjectName As String, ByVal pObjectAddress As Integer)
        ' Passes Guid.Empty and the 活动 status to the base removal method.
        autoRemoveAlert(pClassGID, Guid.Empty, DalnoLix.Contracts.Base.StatusEnum.活动, pObjectName, pObjectAddress)
    End Sub

    Public Sub addAlert(ByVal pAlertSource As DalnoLix.Contracts.Base.EnumAlertSource, ByVal pBaseGID As Guid, ByVal pAlertEntity As String, ByVal pAlertSubject As String, ByVal pAlertContent As String, ByVal pAlertValue As String, ByVal pAlertType As Integer, ByVal pObjectName As String, ByVal pObjectAddress As Integer, ByVal pClassGID As Guid)
        ' Nothing is recorded while halted or while alerts are paused globally.
        If _Halt = True Then Exit Sub
        If mModuleMain.mProperty.mAlertPause = True Then Exit Sub
        Try
            ' Forwards to the base overload with module 管理 and status 活动.
            addAlert(ExtendModuleEnum.管理, pAlertSource, pBaseGID, pAlertEntity, pAlertSubject, pAlertContent, pAlertValue, DalnoLix.Contracts.Base.StatusEnum.活动, pAlertType, pObjectName, pObjectAddress, pClassGID)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Alerts whose tank is no longer in the tank list are dropped. A tank without a main gauge
    ''' reports address 0.
    ''' </summary>
    Public Sub addUserDefindAlert(ByVal pBaseRow As Base_Alarm, ByVal pAlertValue As String)
        If mModuleMain.mTankFarm.mTankList.ContainsKey(pBaseRow.fObjGID) Then
            Dim Tank As TankBase = mModuleMain.mTankFarm.mTankList(pBaseRow.fObjGID)
            Dim Addr As Integer
            If Tank.mMainGauge Is Nothing Then
                Addr = 0
            Else
                Addr = Tank.mMainGauge.mAddress
            End If
            addAlert(DalnoLix.Contracts.Base.EnumAlertSource.液罐, pBaseRow.fGID, pBaseRow.fAlertEntity, pBaseRow.fAlertSubject, pBaseRow.fAlertContent, pAlertValue, pBaseRow.fAlertType, Tank.mTankName, Addr, mUserDefindClassGID)
        End If
    End Sub

    Public Sub addTankAlert(ByVal pTankGID As Guid, ByVal pAlertSubject As String, ByVal pAlertContent As String, ByVal pAlertValue As String, ByVal pAlertType As Integer, ByVal pObjectName As String, ByVal pObjectAddress As Integer, ByVal pClassGID As Guid)
        ' haveTankAlertFilter checks the tank itself, then its groups, then the all-objects entry.
        If mModuleMain.mAlert.haveTankAlertFilter(pTankGID, pClassGID) = False Then
            addAlert(DalnoLix.Contracts.Base.EnumAlertSource.系统, Guid.Empty, "", pAlertSubject, pAlertContent, pAlertValue, pAlertType, pObjectName, pObjectAddress, pClassGID)
        End If
    End Sub

    Public Sub addCommAlert(ByVal pAlertSubject As String, ByVal pAlertContent As String, ByVal pAlertValue As String, ByVal pAlertType As Integer, ByVal pObjectName As String, ByVal pClassGID As Guid)
        ' Communication alerts have no tank, so only the mAllGID filter entry can suppress them,
        ' and the address is always 0.
        If mModuleMain.mAlert.haveTankAlertFilter(mAllGID, pClassGID) = False Then
            addAlert(DalnoLix.Contracts.Base.EnumAlertSource.系统, Guid.Empty, "", pAlertSubject, pAlertContent, pAlertValue, pAlertType, pObjectName, 0, pClassGID)
        End If
    End Sub

    Public Sub addGlobalAlert(ByVal pAlertSubject As String, ByVal pAlertValue As String, ByVal pAlertType As Integer, ByVal pObjectName As String, ByVal pClassGID As Guid)
        If mModuleMain.mAlert.haveTankAlertFilter(mAllGID, pClassGID) = False Then
            ' The subject is also used as the content.
            addAlert(DalnoLix.Contracts.Base.EnumAlertSource.系统, Guid.Empty, "", pAlertSubject, pAlertSubject, pAlertValue, pAlertType, pObjectName, 0, pClassGID)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the whole definition list under the write lock, so readers see either the old list
    ''' or the new one. Only definitions for the 管理 alert system are kept.
    ''' </summary>
    Public Sub loadBaseAlert()
        Try
            mRWLockBaseAlarm.EnterWriteLock()
            Try
                Using db As New AlarmDataContext(mBase.connectionString)
                    mBase_Alarms = (From p In db.Base_Alarm Where p.fAlertSystem = EnumAlertSystem.管理 Select p).ToList
                End Using
            Finally
                mRWLockBaseAlarm.ExitWriteLock()
            End Try
        Catch ex As Exception
            mDebugLog.writerError("TankAlert.loadBaseAlert", ex, "mRWLockBaseAlarm")
        End Try
    End Sub

    ''' <summary>
    ''' Reloads only records whose fStatus is 活动. On a client, the timer calls this every ten
    ''' seconds.
    ''' </summary>
    Public Sub loadDataAlert()
        Try
            mRWLockDataAlert.EnterWriteLock()
            Try
                Using mDA As New DataAlarmDA
                    mDA.mDBAgent.addCondition2("fStatus", CompareType.Equal, DalnoLix.Contracts.Base.StatusEnum.活动, "")
                    mData_Alarms = mDA.mFunctions.getListByCondition()
                End Using
            Finally
                mRWLockDataAlert.ExitWriteLock()
            End Try
        Catch ex As Exception
            mDebugLog.writerError("TankAlert.loadDataAlert", ex, "mRWLockDataAlert")
        End Try
    End Sub

    ''' <summary>
    ''' The order matters: disposeForRestart clears state and re-enables the object, init reloads
    ''' data, and run restarts the timer and form.
    ''' </summary>
    Public Sub restart()
        disposeForRestart()
        init()
        run()
    End Sub

    ''' <summary>
    ''' The load methods log their own errors, so init still reports success when a load fails.
    ''' </summary>
    Public Function init() As Boolean
        Try
            loadBaseAlert()
            loadDataAlert()
            loadAlertFilter()
            ' _GlobalEvent is declared WithEvents, so this assignment attaches the
            ' globalStatusChange handler.
            _GlobalEvent = mBase.mGlobalEvent
            _InitOK = True
            Return True
        Finally
        End Try
    End Function

    Public Function run() As Boolean
        showAlerForm()

        ' Assigning the WithEvents field wires _Timer_Elapsed, which fires every 10 seconds on
        ' pool threads.
        _Timer = New System.Timers.Timer(10000)
        _Timer.Start()
        _isRun = True
    End Function

    ''' <summary>
    ''' Returns False when halted, when the read lock is not obtained within one second, or on
    ''' error.
    ''' </summary>
    Public Function haveAlert() As Boolean
        If _Halt = True Then Return False
        Try
            If mRWLockDataAlert.TryEnterReadLock(1000) = True Then
                Try
                    If mData_Alarms.Count > 0 Then
                        Return True
                    Else
                        Return False
                    End If
                Finally : mRWLockDataAlert.ExitReadLock() : End Try
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function haveActiveAlert() As Boolean
        If _Halt = True Then Return False
        Try
            If mRWLockDataAlert.TryEnterReadLock(1000) = True Then
                Try
                    ' Unlike haveAlert, this counts only records in the 活动 status.
                    If mData_Alarms.Any(Function(p) p.fStatus = DalnoLix.Contracts.Base.StatusEnum.活动) Then
                        Return True
                    Else
                        Return False
                    End If
                Finally : mRWLockDataAlert.ExitReadLock() : End Try
            End If
            Return False
        Catch ex As Exception
            mDebugLog.writerError(Me, ex, "TankAlert.haveActiveAlert")
            Return False
        End Try
    End Function

    Public Overrides Sub raiseEventNewAlert(ByVal pAlertGID As Guid, ByVal pAlertObject As String)
        ' Every new alert also tries to bring up the alert form.
        mBase.mGlobalEvent.raiseAlert(pAlertGID, pAlertObject)
        showAlerForm()
    End Sub

    Public Overrides Sub raiseEventRemoveAlert(ByVal pAlertGID As Guid, ByVal pAlertObject As String)
        mBase.mGlobalEvent.raiseRemoveAlert(pAlertGID, pAlertObject)
    End Sub

    Private _AlertFormShowThread As showAlertFormDelegate
    Private _AlertFormShowResult As IAsyncResult
    Public Sub showAlerForm()
        If _Halt = True Then Exit Sub
        ' The form is not reopened after the user has closed it on purpose.
        If mUserForceCloseForm Then Exit Sub

        Dim ScreenRect As Rectangle = mBase.mViewAssistant.getMainFormRect

        Try
            Try
                ' Only one form thread exists at a time. The delegate stays set until
                ' alertFormClosed clears it.
                If _AlertFormShowThread Is Nothing Then
                    _AlertFormShowThread = New showAlertFormDelegate(AddressOf showAlertForm2)
                    _AlertFormShowResult = _AlertFormShowThread.BeginInvoke(AddressOf alertFormClosed, Nothing)
                End If
            Finally
            End Try

        Catch ex As Exception
            mDebugLog.writerError(Me, ex, "mRWLockDataAlert")
        End Try
    End Sub

    Private _firstRun As Boolean = True
    ''' <summary>
    ''' Runs on a delegate thread and blocks there in ShowDialog until the form closes.
    ''' </summary>
    Public Sub showAlertForm2()
        If mAlertForm IsNot Nothing Then
            mAlertForm.Dispose()
            mAlertForm = Nothing
        End If

        ' Only the first showing waits two seconds.
        If _firstRun = True Then
            Thread.Sleep(2000)
            _firstRun = False
        End If
        mAlertForm = New FrmDataAlert2
        Dim ScreenRect As Rectangle = mBase.mViewAssistant.mMainFormRect
        Dim OldScreenRect As Rectangle = ScreenRect
        ScreenRect.Height = mAlertForm.Height
        ' The form fills the bottom strip of the main area. For example, with the main area at Y 0
        ' and height 900 and a form height of 200, the form goes to Y 700.
        mAlertForm.SetDesktopBounds(OldScreenRect.X, OldScreenRect.Y + (OldScreenRect.Height - ScreenRect.Height), OldScreenRect.Width, ScreenRect.Height)
        ' The main area shrinks by the form height, to 700 in that example.
        mBase.mViewAssistant.setMainFormRect(New Rectangle(OldScreenRect.X, OldScreenRect.Y, OldScreenRect.Width, OldScreenRect.Height - ScreenRect.Height))
        Try
            mAlertForm.TopMost = True
            mAlertForm.ShowDialog()
        Catch ex As Exception
            mDebugLog.writerError("显示报警错误：", ex)
            mAlertForm.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Called when showAlertForm2 returns. Clearing the delegate lets the next showAlerForm open a
    ''' new form.
    ''' </summary>
    Private Sub alertFormClosed(ByVal pResult As IAsyncResult)
        _AlertFormShowThread = Nothing
        _AlertFormShowResult = Nothing
        If mAlertForm IsNot Nothing Then mAlertForm.Dispose()
        mAlertForm = Nothing
    End Sub

    Public Sub closeAlertForm()
    End Sub

#Region " IDisposable Support "
    Private disposedValue As Boolean = False        ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Shadows Sub Dispose(ByVal disposing As Boolean)
        ' disposedValue makes repeat calls skip the cleanup, but the base Dispose still runs each
        ' time.
        If Not Me.disposedValue Then
            If disposing Then
                SyncLock _LockSoundList
                    ' Emptying the list makes every sound loop exit at its next check.
                    _PlaySoundAsyncObjectList.Clear()
                End SyncLock
                _GlobalEvent = Nothing
            End If
            ' Halting blocks alerts, timer ticks and form showing from here on.
            _Halt = True

            If Not _Timer Is Nothing Then
                _Timer.Stop()
                _Timer.Dispose()
                _Timer = Nothing
            End If
            closeAlertForm()
            _AlertFormShowThread = Nothing
            _AlertFormShowResult = Nothing
            ' Data alarms are saved as the last cleanup step.
            saveDataAlert()
        End If
        Me.disposedValue = True

        MyBase.Dispose(disposing)
    End Sub

    ' Visual Basic 添加此代码是为了正确实现可处置模式。
    Public Shadows Sub Dispose()
        ' 不要更改此代码。请将清理代码放入上面的 Dispose(ByVal disposing As Boolean) 中。
        Dispose(True)
        ' The finalizer is skipped because cleanup has already run.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    Private Sub _Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles _Timer.Elapsed
        If _Halt = True Then Exit Sub
        ' This guard skips a tick while the previous one is still running on another pool thread.
        If _timerLock = True Then Exit Sub

        Try
            _timerLock = True
            ' Clients poll the server's alarm records, and the server clears alarm data instead.
            If mBase.mGlobalProperty.mLocalIsServer = False Then
                updateClientAlert()
            Else
                clearAlertData()
            End If

        Catch ex As Exception
            mDebugLog.writerError("TankAlert.Timer", ex)
        Finally
            _timerLock = False
        End Try

    End Sub

    Private Sub updateClientAlert()
        loadDataAlert()
        ' Tells listeners to refresh after the records are reloaded.
        mBase.mGlobalEvent.raiseUpdateAlert()
    End Sub

#Region " ICaptain "
    Private _timerLock As Boolean = False
    Private _Halt As Boolean = False
    Private _InitOK As Boolean = False

    ''' <summary>
    ''' Only per-tank checking stops. The timer keeps running.
    ''' </summary>
    Public Function suspend() As Boolean
        _isRun = False
    End Function

    Private Sub _GlobalEvent_globalStatusChange(ByVal sender As Object, ByVal e As GlobalStatusChangedEventArgs) Handles _GlobalEvent.globalStatusChange
        ' Does nothing beyond the halt check.
        If _Halt = True Then Exit Sub

    End Sub

    ''' <summary>
    ''' Reloads the definitions before checking resumes, so changes made during the suspension
    ''' apply.
    ''' </summary>
    Public Function comeback() As Boolean
        loadBaseAlert()
        _isRun = True
    End Function

    Public ReadOnly Property mInitOK As Boolean
        Get
            Return _InitOK
        End Get
    End Property

    Public Property mHalt As Boolean
        Get
            Return _Halt
        End Get
        Set(ByVal pHalt As Boolean)
            ' Setting this to True stops alerts, timer work and the form, as Dispose does.
            _Halt = pHalt
        End Set
    End Property

    ''' <summary>
    ''' Disposes, then clears disposedValue and _Halt so init and run can reuse the instance.
    ''' </summary>
    Public Sub disposeForRestart()
        Dispose(True)
        disposedValue = False
        _Halt = False
    End Sub
#End Region

    ''' <summary>
    ''' Lists the filterable alert items as display name and class GID pairs.
    ''' </summary>
    Public Shared Function getAlertItems() As List(Of Lorvinix.ShareModule.ValueObject)
        Dim l As New List(Of Lorvinix.ShareModule.ValueObject)
        l.Add(New Lorvinix.ShareModule.ValueObject("流速异常报警", mFlowAlertClassGID))
        l.Add(New Lorvinix.ShareModule.ValueObject("现场仪表液位报警", mInstrumentLevelAlertClassGID))
        l.Add(New Lorvinix.ShareModule.ValueObject("现场仪表温度报警", mInstrumentTemAlertClassGID))
        l.Add(New Lorvinix.ShareModule.ValueObject("现场仪表水位报警", mInstrumentWaterLevelAlertClassGID))
        l.Add(New Lorvinix.ShareModule.ValueObject("现场仪表通讯报警", mInstrumentDisconnectAlertClassGID))
        Return l
    End Function

    ''' <summary>
    ''' Contains the same items as getAlertItems, with the communication-port entry added second.
    ''' </summary>
    Public Shared Function getAllAlertItems() As List(Of Lorvinix.ShareModule.ValueObject)
        Dim l As New List(Of Lorvinix.ShareModule.ValueObject)
        l.Add(New Lorvinix.ShareModule.ValueObject("流速异常报警", mFlowAlertClassGID))
        l.Add(New Lorvinix.ShareModule.ValueObject("CIU通讯报警", mCommPortAlertClassGID))
        l.Add(New Lorvinix.ShareModule.ValueObject("现场仪表液位报警", mInstrumentLevelAlertClassGID))
        l.Add(New Lorvinix.ShareModule.ValueObject("现场仪表温度报警", mInstrumentTemAlertClassGID))
        l.Add(New Lorvinix.ShareModule.ValueObject("现场仪表水位报警", mInstrumentWaterLevelAlertClassGID))
        l.Add(New Lorvinix.ShareModule.ValueObject("现场仪表通讯报警", mInstrumentDisconnectAlertClassGID))
        Return l
    End Function

    Private mRWLockAlertFilter As New ReaderWriterLock
    Public Sub loadAlertFilter()
        Try
            ' A timeout here throws before the inner Try, so the release is skipped and the outer
            ' handler logs the error.
            mRWLockAlertFilter.AcquireWriterLock(10000)
            Try
                Using db As New AlarmDataContext(mBase.connectionString)
                    ' Replaces the filter list as a whole.
                    mAlertFilter = (From p In db.Config_AlertFilter Select p).ToList
                End Using
            Finally
                mRWLockAlertFilter.ReleaseWriterLock()
            End Try
        Catch ex As Exception
            mDebugLog.writerError(Me, ex, "TankAlertFilter.loadAlertFilter")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only for an exact match on both object and item. On error, the Function returns
    ''' its default, False.
    ''' </summary>
    Public Function checkAlertFilter(ByVal pObject As Guid, ByVal pAlertItem As Guid) As Boolean
        Try
            mRWLockAlertFilter.AcquireReaderLock(10000)
            Try
                If mAlertFilter Is Nothing Then Return False
                If mAlertFilter.Count = 0 Then Return False
                Return mAlertFilter.Exists(Function(p) p.fObject = pObject AndAlso p.fAlertItem = pAlertItem)
            Finally : mRWLockAlertFilter.ReleaseReaderLock()
            End Try
        Catch ex As Exception
            mDebugLog.writerError(Me, ex, "TankAlertFilter.checkAlertFilter")
        End Try
    End Function

    '测试是否需要过滤液罐的报警项
    Public Function haveTankAlertFilter(ByVal pTankGID As Guid, ByVal pAlertItem As Guid) As Boolean
        Try
            mRWLockAlertFilter.AcquireReaderLock(10000)
            Try
                If mAlertFilter Is Nothing Then Return False
                If mAlertFilter.Count = 0 Then Return False
                ' The tank's own entry is checked first.
                If mAlertFilter.Exists(Function(p) p.fObject = pTankGID AndAlso p.fAlertItem = pAlertItem) = True Then Return True
                If mModuleMain.mTankFarm.mTankList.ContainsKey(pTankGID) Then
                    Dim Tank As TankBase = mModuleMain.mTankFarm.mTankList(pTankGID)
                    ' A filter on any group that contains the tank also suppresses the alert. For
                    ' example, a (group, item) row matches every tank in that group.
                    For Each Group As KeyValuePair(Of Guid, String) In Tank.mData.mTankGroup
                        ' checkAlertFilter takes the reader lock again on the same thread, which
                        ' ReaderWriterLock allows as a nested acquisition.
                        If checkAlertFilter(Group.Key, pAlertItem) = True Then Return True
                    Next
                End If
                ' Finally, the all-objects entry acts as a wildcard. A tank missing from the tank
                ' list is checked only against its own GID and this entry.
                Return checkAlertFilter(mAllGID, pAlertItem)
            Finally : mRWLockAlertFilter.ReleaseReaderLock()
            End Try
        Catch ex As Exception
            mDebugLog.writerError(Me, ex, "TankAlertFilter.checkAlertFilter")
        End Try
    End Function

End Class

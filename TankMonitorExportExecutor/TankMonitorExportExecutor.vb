' Hosts a stand-alone tank monitor export. A hub module holds process-wide state: the shared base,
' the main form, the export main object and a run GUID. A main class builds and starts everything
' on top of that state. The caller must assign MyHub.mBase before init, because initBase fails on
' an unset base; init then runs its steps in a fixed order, each reading objects an earlier step
' put on the base. Running work asks MyHub.canRun whether to stop, and Dispose halts the base and
' clears the hub.
Imports Lorvinix.Contracts.Share
Imports Lorvinix.ShareModule
Imports DalnoLix
Imports DalnoLix.Contracts.Base
Imports DalnoLix.TankMonitor
Imports DalnoLix.TankMonitorFacade
Public Module MyHub
    Dim _mainForm As FMEEMain
    Dim _tankMonitorExportMain As TMEEStankaloneMain

    Public Function init() As SuccessFailResult
        Return DalnoLix.MyHub.init()
    End Function
    Public Property mBase As GlobalBase
        Get
            ' Storage lives in DalnoLix.MyHub, so setting Nothing here clears the shared base too.
            Return DalnoLix.MyHub.mBase
        End Get
        Set(ByVal value As GlobalBase)
            DalnoLix.MyHub.mBase = value
        End Set
    End Property
    Public Property mMainForm As FMEEMain
        Get
            Return _mainForm
        End Get
        Set(value As FMEEMain)
            _mainForm = value
            ' The form is mirrored into DalnoLix.MyHub so both hubs see the same form. Only this
            ' setter keeps them in step.
            DalnoLix.MyHub.globalMainForm = value
        End Set
    End Property

    Public Property mMain As TMEEStankaloneMain
        Get
            Return _tankMonitorExportMain
        End Get
        Set(value As TMEEStankaloneMain)
            _tankMonitorExportMain = value
        End Set
    End Property

    '取消使用所有的对象
    Public Sub disposeMe()
        ' mHalt is raised before Dispose so code that checks the base's halt flag, such as
        ' intervalSetLock, stops writing while the base is torn down.
        If mBase IsNot Nothing Then
            mBase.mHalt = True
            mBase.Dispose()
        End If
        _tankMonitorExportMain = Nothing
        _mainForm = Nothing
        ' Goes through the property setter, so the shared DalnoLix.MyHub.mBase is cleared as well;
        ' _mainForm is cleared directly, not through mMainForm.
        mBase = Nothing
    End Sub

    ''' <summary>
    ''' A new GUID is made per process and per resetRunGID call, so work that captured an older
    ''' value is cancelled by canRun(pRunState).
    ''' </summary>
    Dim sRunGID As Guid = Guid.NewGuid 'Tank Monitor Core唯一标识，用于判断是否需要退出

    Public Function getRunGID() As Guid
        Return sRunGID
    End Function

    Public Sub resetRunGID()
        sRunGID = Guid.NewGuid
    End Sub

    ''' <summary>
    ''' Cancels when the shared hub refuses, when no export main exists, or when it is halted or
    ''' paused; a refusal from the shared hub surfaces as an exception from throwIfCancelOrUnknown,
    ''' which the Catch turns into an exception cancel.
    ''' </summary>
    Public Function canRun() As OKCancelResult
        Try
            CType(DalnoLix.MyHub.canRun(), OKCancelResult(Of Integer)).throwIfCancelOrUnknown()
            If mMain Is Nothing OrElse mMain.mHalt Then Return OKCancelResult.mCancel
            If mMain.isPause Then Return OKCancelResult.mCancel
            Return OKCancelResult.mOK
        Catch ex As Exception
            Return OKCancelResult.createExceptionCancel(ex.Message, ex)
        End Try
    End Function
    Public Function canRun(pRunState As Object) As OKCancelResult
        Try
            Dim qRunMainGID As Guid = Guid.Empty
            ' A run state that is Nothing or does not parse as a GUID leaves qRunMainGID at
            ' Guid.Empty, so only the general checks apply. Example: a state holding the GUID from
            ' before a resetRunGID differs from sRunGID and cancels here, before canRun() is
            ' called.
            If pRunState IsNot Nothing AndAlso Guid.TryParse(pRunState.ToString, qRunMainGID) Then
                If qRunMainGID <> sRunGID Then Return OKCancelResult.mCancel
            End If
            CType(canRun(), OKCancelResult(Of Integer)).throwIfCancelOrUnknown()
            ' The comparison is repeated after the general check, so a resetRunGID made while that
            ' check runs still cancels this caller.
            If qRunMainGID <> Guid.Empty Then
                If qRunMainGID <> sRunGID Then Return OKCancelResult.mCancel
            End If
            Return OKCancelResult.mOK
        Catch ex As Exception
            Return OKCancelResult.createExceptionCancel(ex.Message, ex)
        End Try
    End Function


End Module
Public Class TMEEStankaloneMain
    Inherits DalnoLix.TankMonitorFacade.TankMonitorExportBase

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Order matters: initBase needs the shared base, initFacade uses the user manager made in
    ''' initBase, initTankMoniterCore reads mSNControler initialised there, and the run lock is
    ''' checked last. A failing step throws, the remaining steps are skipped, and the Catch turns
    ''' the exception into the result.
    ''' </summary>
    Public Overrides Function init() As SuccessFailResult
        Try
            '初始
            MyHub.init.throwIfFalse()
            initBase().throwIfFalse()
            MyBase.init.throwIfFalse()
            initFacade().throwIfFalse()
            initTankMoniterCore.throwIfFalse()
            initTankFarm.throwIfFalse()
            checkRunLockForStankalone().throwIfFalseOrNothing()
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function


    ''' <summary>
    ''' Returns a plain failure when the message center or mSNControler init returns False; any
    ''' thrown exception becomes the result instead.
    ''' </summary>
    Private Function initBase() As SuccessFailResult
        Try
            If MyHub.mBase Is Nothing Then Return SuccessFailResult.createFail("Base object is not initialized")
            With MyHub.mBase
                .isMonitHost = False
                .mBaseOwner = EMGlobalBaseOwner.tankmonitorexport
                .mSystemTimer = New SystemTimer
                .mSystemTimer.init()
                .mDelayAgent = New ShareModule.DelayCaller()
                .mLocalRegister = New LocalRegisterAccess
                .mLocalRegister.init()
                .mLocalRegister.mSectionKey = My.Settings.mainAppRegKeyLNG
                ' The unit manager load below reads the connection string from the provider
                ' created here, and mDBReg needs the open connection, so neither can move above
                ' this call.
                initDBConnection.throwIfFalse()
                .mDBReg.init() 'this must place after connection established
                '初始化不依赖初始化的对象
                .mGlobalProperty.ready.throwIfFalse()
                .mClientSideEvent = New ClientSideEvent
                .mUnitManagerBase = ShareModule.UnitManagerBase.singleton
                .mUnitManagerBase.init().throwIfFalse()
                .mUnitManagerBase.load(.mConnectionProvider.connectionString).throwIfFalse()
                '初始化依赖init的对象
                .mMessageCenter = New MessageCenter
                If Not .mMessageCenter.init Then Return SuccessFailResult.mFail
                If Not .mSNControler.init Then Return SuccessFailResult.mFail
                .mUserManager = New UserRule
                .mUserManager.init()
            End With
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function

    ''' <summary>
    ''' The string comes from the "baseConnectionString" entry of the config returned by
    ''' checkMaxConfigFile, and a failure reading either is returned unchanged. The provider is
    ''' built from that config and given the string as encrypted; the result of opening an active
    ''' connection is returned. With no Try here, exceptions reach initBase's Catch.
    ''' </summary>
    Private Function initDBConnection() As SuccessFailResult
        Dim qConnectionString As String = My.Settings.baseConnectionStringDebug
        Dim qRetConfig As SuccessFailResult(Of AppConfigProxy) = checkMaxConfigFile()
        If qRetConfig.mResult <> EMSuccessFail.resultSuccess Then Return qRetConfig.toSuccessFailResult()
        Dim qRetConnectionString As SuccessFailResult(Of String) = qRetConfig.mValue.readConnectionStringWR("baseConnectionString")
        If qRetConnectionString.mResult <> EMSuccessFail.resultSuccess Then Return qRetConnectionString.toSuccessFailResult()
        qConnectionString = qRetConnectionString.mValue
        With MyHub.mBase
            .mConnectionProvider = New ConnectionProvider(qRetConfig.mValue)
            .mConnectionProvider.setEncryptConnectionString(qConnectionString)
            Dim qRetError = .mConnectionProvider.getSafeAndActiveConnection
            Return qRetError.toISuccessFailResult
        End With
    End Function

    ''' <summary>
    ''' The new facade shares this object's mProperty, so both read and save the same settings; its
    ''' rights go to the right manager of the user manager from initBase, which must already exist.
    ''' </summary>
    Public Function initFacade() As SuccessFailResult
        '初始化接口
        TankMonitorFacade.MyHub.mMain = New TankMonitorFacade.TankMonitorFacadeMain
        CType(TankMonitorFacade.MyHub.mMain, TankMonitorExportBase).mProperty = mProperty
        MyHub.mBase.mUserManager.mRightManager.addModulRightDefine(TankMonitorFacade.MyHub.mMain.getRightDefine, TankMonitorFacade.MyHub.mMain.getExtendName)
        Return SuccessFailResult.mSuccessResult
    End Function

    Protected Function initTankMoniterCore() As SuccessFailResult
        ' Only one core is created: the standard module is checked first and the LNG one only when
        ' the standard module is absent. The core is added to mySystemExtend under its extend key
        ' before initForExport runs; with neither module, mDoNothing is returned.
        If MyHub.mBase.mSNControler.haveModule(DalnoLix.ExtendModuleEnum.tankMonitor) Then
            Dim qMovTankMonitor As TankMonitor.TankMonitorMain = Nothing
            Try
                qMovTankMonitor = New TankMonitor.TankMonitorMain
                MyHub.mBase.mySystemExtend.Add(qMovTankMonitor.getExtendKey, qMovTankMonitor)
                Return qMovTankMonitor.initForExport()
            Catch ex As Exception
                Return SuccessFailResult.createExceptionFail(My.Resources.rErrInitTankMonitor, ex)
            End Try
        ElseIf MyHub.mBase.mSNControler.haveModule(DalnoLix.ExtendModuleEnum.tankMonitorLNG) Then
            Dim qMovTankMonitor As TankMonitor.LNG.TankMonitorLNGMain = Nothing
            Try
                qMovTankMonitor = New TankMonitor.LNG.TankMonitorLNGMain
                MyHub.mBase.mySystemExtend.Add(qMovTankMonitor.getExtendKey, qMovTankMonitor)
                Return qMovTankMonitor.initForExport()
            Catch ex As Exception
                Return SuccessFailResult.createExceptionFail(My.Resources.rErrInitTankMonitor, ex)
            End Try
        End If
        Return SuccessFailResult.mDoNothing
    End Function

    ''' <summary>
    ''' mTankFarm is kept for startTankFarm, which fails if init did not reach this step.
    ''' </summary>
    Protected Overrides Function initTankFarm() As SuccessFailResult
        mTankFarm = New TankFarmExportFromDB(Me)
        Return mTankFarm.initWR()
    End Function

    ''' <summary>
    ''' 防止Tank Monitor与Tank Moniter Export同时独立运行，数据库冲突
    ''' </summary>
    Protected Function checkRunLockForStankalone() As SuccessFailResult
        ' A stored stand-alone flag skips the time check; intervalSetLock sets that flag whenever
        ' it writes the lock.
        If mProperty.mStandAlone = True Then Return SuccessFailResult.mSuccessResult
        ' With the flag false, a stamp at most 60 s old blocks this run. Example: stamp at s,
        ' check at s+50 gives 50, which is 60 or less, so a do-nothing result carries both
        ' messages; a check at s+61 falls through and claims the lock.
        If Date.Now.Subtract(mProperty.mRunLockTime).TotalSeconds <= 60 Then Return SuccessFailResult.createDoNothingResult(String.Format("{0},{1}", My.Resources.rBuiltinOutputRunning, My.Resources.rIndependentOutputCannotRun))
        intervalSetLock(Me, EventArgs.Empty)
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' The restart flag is set on the shared base before the form closes, so code handling the
    ''' close can read it; mMainForm must already be assigned.
    ''' </summary>
    Public Function restartByCool() As SuccessFailResult
        MyHub.mBase.mRestartFlag = True
        MyHub.mMainForm.Close()
        Return SuccessFailResult.mSuccessResult
    End Function
    Public Overrides Function start() As SuccessFailResult
        If MyHub.mBase.mGlobalProperty.mSystemConfigOK = False Then Return SuccessFailResult.createDoNothingResult(String.Format("{0},{1}", My.Resources.rIndependentOutputCannotStart, My.Resources.rNeedSystemConfigured))
        ' startBase runs while the argument list is built, so the system timer starts before
        ' doFuncListBasic receives the inherited start and startTankFarm as delegates.
        Return SuccessFailResult.doFuncListBasic(startBase, {AddressOf MyBase.start, AddressOf startTankFarm})
    End Function

    Protected Overridable Function startBase() As SuccessFailResult
        Return MyHub.mBase.mSystemTimer.start
    End Function

    Protected Overridable Function startTankFarm() As SuccessFailResult
        Return mTankFarm.startWR()
    End Function

    ''' <summary>
    ''' Writes stop once this object or the shared base is halted, which Dispose arranges before
    ''' tearing down.
    ''' </summary>
    Protected Overrides Sub intervalSetLock(sender As Object, e As EventArgs)
        If mHalt OrElse MyHub.mBase.mHalt Then Exit Sub
        If mProperty IsNot Nothing Then
            ' The stamp is set 30 s into the future, so the age checkRunLockForStankalone computes
            ' starts at -30.
            mProperty.mRunLockTime = Date.Now.AddSeconds(30)
            mProperty.mStandAlone = True
            mProperty.save("mRunLock")
        End If
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean
    ''' <summary>
    ''' disposedValue makes repeated calls do nothing. The shared halt flag is raised before the
    ''' inherited Dispose so lock writes stop first; when disposing, the base is disposed here and
    ''' again inside MyHub.disposeMe, which also clears the hub's fields.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If Not disposedValue Then
            MyHub.mBase.mHalt = True
            MyBase.Dispose(disposing)
            If disposing Then
                If MyHub.mBase IsNot Nothing Then
                    MyHub.mBase.Dispose()
                    MyHub.disposeMe()
                End If
            End If
            disposedValue = True
        End If
    End Sub
#End Region
End Class

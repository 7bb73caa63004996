' Connects the LNG variant of the tank-monitor module to the host. initForm builds the LNG main
' form and binds it and the module globals, then runs init. After that it merges the form into the
' MDI host and announces the run mode. init creates the managers in a fixed order and stores each
' in an inherited field that later steps read: MEF containers, config proxy, events, properties,
' products, rights, optional redundancy, protocols, alerts, tank farm, view, timer and task.
' restart runs on the UI thread between suspend and comeback. It recreates only the protocol
' manager, tank farm, view and task.
Imports DalnoLix.TankMonitor
Imports DalnoLix.Base
Imports DalnoLix.Entity
Imports Lorvinix.ShareModule
Imports DalnoLix.ShareModule
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.DBProxy.ProxyModule
Imports Lorvinix.Contracts.Share
Imports System.Threading

Public Class TankMonitorLNGMain
	Inherits TankMonitorMain
    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Casts the inherited mTankView, which init and restart always fill with an
    ''' LNGTankViewManager; before that it yields Nothing.
    ''' </summary>
    Public ReadOnly Property mTankViewLNG As LNGTankViewManager
        Get
            Return CType(mTankView, LNGTankViewManager)
        End Get
    End Property

    ''' <summary>
    ''' The globals are set before the base call, so the base binding already sees this instance and
    ''' the LNG form; the CType throws if pForm is not an FMTMLNGMain.
    ''' </summary>
    Protected Overrides Sub bindGlobalModule(pMDI As DalnoLix.ShareModule.IMDIForm, pForm As FMTMMain)
        globalMainForm = pMDI
        mModuleMain = Me
        mModuleMainForm = CType(pForm, FMTMLNGMain)
        MyBase.bindGlobalModule(pMDI, pForm)
    End Sub

    Public Overrides Function initForm(pMDI As DalnoLix.ShareModule.IMDIForm) As SuccessFailResult
        Dim mLNGForm As New FMTMLNGMain()
        bindGlobalModule(pMDI, mLNGForm)

        ' Binding comes first so init can reach the globals; on failure the form is neither merged
        ' nor initialised and _InitOK is left unchanged.
        Dim mResult = init()
        If mResult.mResult <> EMSuccessFail.Success Then Return mResult.toSuccessFailResult

        mLNGForm.mergeMDI(pMDI)
        mLNGForm.init()

        mBase.mGlobalEvent.raiseRunModeChanged()

        ' _InitOK is set only when every step above has succeeded.
        _InitOK = True
        Return SuccessFailResult.mSuccessResult
    End Function

    Public Overrides Function getExtendKey() As ExtendModuleEnum
        Return ExtendModuleEnum.LNG
    End Function

    Public Overrides Function getExtendName() As String
        Return My.Resources.ProjectName
    End Function

    Public Overrides Function init() As SuccessFailResult
        _GlobalEvent = mBase.mGlobalEvent

        Dim tmpResult As SuccessFailResult
        ' If the combined container result is Fail, init returns it before any manager is created.
        tmpResult = SuccessFailResult.filtrateFailResult(createAssemblyMEFContainer(), createPluginsMEFContainer())

        If tmpResult.mResult = EMSuccessFail.Fail Then Return tmpResult

        mConfigDataProxy = New ConfigDataProxy
        mConfigDataProxy.init()

        mEvent = New MyEvent
        mEvent.init()

        ' The unit manager is shared from mBase rather than created; getUnitManager returns this
        ' same object.
        mUnitManager = mBase.mUnitManagerBase
        mProperty = New MyProperty
        mProperty.ready()

        mProductManager = New ProductManager
        mProductManager.init()

        mBase.mUserManager.mRightManager.addModulRightDefine(My.Resources.rRightDefine, "罐监控模块")

        '初始化冗余设备
        If mBase.isMonitHost AndAlso mBase.mSNControler.haveFunction(EnumSNFunction.Redundancy) _
            AndAlso mProperty.mRemotingEnable AndAlso mBase.mGlobalProperty.mSystemConfigOK Then
            ' This block runs only on the monitoring host when mSNControler reports the Redundancy
            ' function, remoting is enabled and system config is OK.
            mWaitRemoting = New ManualResetEvent(False)
            mRedundancyManager = New TMRedundancyManager
            ' The init result and the start method go to doFuncListWithSuccessFailHandler; the
            ' first lambda handles success, the second failure.
            Dim tmpR = mRedundancyManager.init()
            SuccessFailResult.doFuncListWithSuccessFailHandler(tmpR _
                                                               , Sub(p As SuccessFailResult)
                                                                     ' mWaitRemoting was created unsignalled, so Ready is
                                                                     ' reported only after something sets it.
                                                                     mWaitRemoting.WaitOne()
                                                                     mBase.mGlobalEvent.raiseBusyInfo(ModShareDefind.BusyStatusEnum.Ready, "冗余模块启动完成...")
                                                                 End Sub _
                                                               , Sub(p As SuccessFailResult)
                                                                     ' On failure the manager is disposed and cleared, so
                                                                     ' the Nothing checks in restart skip it; the error
                                                                     ' is then logged and shown as a box message.
                                                                     If mRedundancyManager IsNot Nothing Then
                                                                         mRedundancyManager.Dispose()
                                                                         mRedundancyManager = Nothing
                                                                     End If
                                                                     Dim tmpInfo As String = "冗余模块启动错误:" & p.mInfo
                                                                     mBase.mAppLog.addSystemLog(EMLogType.Error, mBase.getExtendKey(), tmpInfo)
                                                                     mBase.mMessageCenter.addBoxMessage(tmpInfo, EMMessageStatus.Error, 30)
                                                                 End Sub _
                                                               , New Func(Of SuccessFailResult)() {AddressOf mRedundancyManager.start} _
                                                               )
        End If

        mProtocolManager = New LNGTankProtocolManager
        mProtocolManager.init()

        mAlert = New TankAlert()
        mAlert.init()

        mTankFarm = New TankFarmLNG()
        mTankFarm.initWR()
        mTankView = New LNGTankViewManager()
        mTankView.init()

        ' The timer exists only on the monitoring host, while the task is created on every
        ' instance.
        If mBase.isMonitHost Then
            mTankTimer = New TankTimer()
            mTankTimer.init()
        End If
        mTankTask = New TankTask()
        mTankTask.init()
        Return SuccessFailResult.mSuccessResult
    End Function

    Public Overrides Sub restart()
        '界面线程启动模块，必须与界面为一个线程，因为有的线程需要调用界面，起到同步控制的效果。
        If globalMainForm.getForm().InvokeRequired Then
            ' Re-posts this same method to the UI thread and returns at once, so a caller on a
            ' worker thread does not wait for the rebuild.
            Dim tmpFunc As New ThreadStart(AddressOf restart)
            globalMainForm.getForm().BeginInvoke(tmpFunc, Nothing)
            Exit Sub
        End If

        Try
            ' suspend runs before the host and config checks, so on a non-host or unconfigured
            ' system Finally still reports Ready and calls comeback without rebuilding anything.
            suspend()
            If Not mBase.isMonitHost Then Exit Sub
            If Not mBase.mGlobalProperty.mSystemConfigOK Then Exit Sub

            mBase.mGlobalEvent.raiseBusyInfo(ModShareDefind.BusyStatusEnum.Setting, "罐监控模块开始重启,停止旧对像...")

            ' Redundancy is suspended before the old objects are disposed and resumed in Finally.
            If mRedundancyManager IsNot Nothing Then mRedundancyManager.suspend()
            disposeForRestart()

            mBase.mGlobalEvent.raiseBusyInfo(ModShareDefind.BusyStatusEnum.Initializing, "初始化新对像...")

            ' Only these four objects are rebuilt; alert, product, timer and the other objects
            ' from init are kept.
            mProtocolManager = New LNGTankProtocolManager()
            mProtocolManager.init()

            mTankFarm = New TankFarmLNG()
            mTankFarm.initWR()

            mTankView = New LNGTankViewManager()
            mTankView.init()

            mBase.mGlobalEvent.raiseBusyInfo(ModShareDefind.BusyStatusEnum.Initializing, "运行新对像...")

            ' A failed tank farm start only posts a warning, and the restart carries on.
            Dim tmpResult As SuccessFailResult = mTankFarm.startWR()
            If tmpResult.mResult = EMSuccessFail.Fail Then
                mBase.mMessageCenter.addMessage(tmpResult.mInfo, EMMessageStatus.Warning)
            End If

            ' The protocol manager is started only if its own init succeeded.
            If mProtocolManager.mInitOK Then mProtocolManager.start()

            mTankTask = New TankTask()
            mTankTask.init()
            mTankTask.run()
            mTankView.run()
            mBase.mGlobalEvent.raiseBusyInfo(ModShareDefind.BusyStatusEnum.Initializing, "新对像已成功启动...", EMMessageStatus.Success)
            mBase.mGlobalEvent.raiseEventAppLoadCompleted(Me)

        Catch ex As Exception
            mBase.mDebugLog.writerError("TankMonitorMain.run", ex)
            ' On Yes the nested restart does its own suspend and Finally, and this call's Finally
            ' then runs comeback again, keeping the calls paired.
            If MsgBox("罐监控程序重启时遇到问题，是否再次尝试重启动?" & vbCrLf & ex.Message, MsgBoxStyle.YesNo, Application.ProductName) = MsgBoxResult.Yes Then
                restart()
            End If
        Finally
            ' Ready is reported even when the restart failed.
            mBase.mGlobalEvent.raiseBusyInfo(ModShareDefind.BusyStatusEnum.Ready, "罐监控模块重启完成.")
            If mRedundancyManager IsNot Nothing Then mRedundancyManager.comeback()
            comeback()
        End Try
    End Sub

    Public Overrides Function getUnitManager() As IUnitManager
        ' This goes through mModuleMain, which bindGlobalModule sets to this instance, so it
        ' depends on that binding having run.
        Return mModuleMain.mUnitManager
    End Function

End Class

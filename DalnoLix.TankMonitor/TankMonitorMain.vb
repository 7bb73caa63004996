' Runs the tank monitor module's life cycle for the host through its commander interfaces.
' initForm publishes this object and its form through MyHub, init builds the subsystems in a fixed
' order, and run starts them; on a client no timer is created or run. A module-restart event or a
' restart call rebuilds the protocol manager, tank farm, view and task on the UI thread while the
' alert and remoting are suspended. Dispose halts the running subsystems through their mHalt flags
' before releasing them, and history clearing goes through types found by reflection.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Public Partial Class TankMonitorMain
    Implements DalnoLix.ICommander, DalnoLix.Entity.IModuleCommander

    ''' <summary>
    ''' Assigned from the host's global event in initCommonBegin; being WithEvents, the restart
    ''' handler below is attached from that moment.
    ''' </summary>
    Protected WithEvents _GlobalEvent As GlobalEvent
    Public mProperty As MyProperty
    Public mProtocolManager As TankProtocolManager
    Public mAlert As TankAlert
    Public mTankFarm As TankFarm
    Public mConfigDataProxy As ConfigDataProxy
    Public mProductManager As ProductManager
    Public mTankView As TankViewManager
    Public mTankTimer As TankTimer
    Public mTankTask As TankTask
    Public mRemoting As TMRemotingManager
    Public mUnitManager As UnitManager
    ''' <summary>
    ''' Created by initAndRunRedundancy; after a successful remoting run, init blocks on it until it
    ''' is signalled.
    ''' </summary>
    Public mWaitRemoting As Threading.ManualResetEvent
    Private disposedValue As Boolean = False
    ''' <summary>
    ''' Types found by searchClearObject; each clearHistory call makes a new instance of every one.
    ''' </summary>
    Private _HistoryClearObject As List(Of Type)
    Private _Halt As Boolean
    ''' <summary>
    ''' Starts as failed and becomes true only at the end of a successful initForm; mInitOK reads
    ''' it.
    ''' </summary>
    Protected _InitResult As SuccessFailResult = New SuccessFailResult(EMSuccessFail.resultFail)
    Private _Suspend As Boolean = False

    Public Delegate Sub restartHandler()

    ''' <summary>
    ''' A client may always close; a server defers to the tank task's auto manager when both exist,
    ''' and otherwise allows it.
    ''' </summary>
    Public Function canClose() As OKCancelResult Implements DalnoLix.Entity.IBaseCommander.canClose
        If Not MyHub.mBase.mLocalIsServer Then Return OKCancelResult.mOKResult
        If MyHub.mModuleMain.mTankTask IsNot Nothing AndAlso MyHub.mModuleMain.mTankTask.mAutoManager IsNot Nothing Then
            Return MyHub.mModuleMain.mTankTask.mAutoManager.canClose()
        End If
        Return OKCancelResult.mOKResult
    End Function

    Public Overridable Function getExtendKey() As ExtendModuleEnum Implements DalnoLix.ICommander.getExtendKey
        Return ExtendModuleEnum.tankMonitor
    End Function

    ''' <summary>
    ''' The cast keeps the enum's numeric value while changing its type to the contracts enum.
    ''' </summary>
    Private Function getModuleKey() As DalnoLix.Contracts.Base.ExtendModuleEnum Implements DalnoLix.Entity.IBaseCommander.getExtendKey
        Return CType(getExtendKey(), DalnoLix.Contracts.Base.ExtendModuleEnum)
    End Function

    ''' <summary>
    ''' True (cancel closing) whenever canClose gives anything other than OK.
    ''' </summary>
    Public Function closingCancel() As Boolean Implements DalnoLix.IBaseCommand.closingCancel
        Return canClose().mResult <> OKCancelResult.mOK.mResult
    End Function

    Public Overridable Function getExtendName() As String Implements DalnoLix.IBaseCommand.getExtendName, DalnoLix.Entity.IBaseCommander.getExtendName
        Return My.Resources.ProjectName
    End Function

    ''' <summary>
    ''' Start order matters: the tank farm runs before products, alert, protocols and task, and the
    ''' view last. Any exception is logged and shown, and it comes back as handleFail with its
    ''' message.
    ''' </summary>
    Public Function run() As HandleResult(Of String) Implements DalnoLix.IBaseCommand.run
        Try
            ' Nothing is started unless the system configuration is OK, and the caller gets
            ' handleFail.
            If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK Then Return New HandleResult(Of String)(EMHandleResult.handleFail)
            mTankFarm.start()
            mProductManager.run()
            mAlert.run()
            mProtocolManager.start()
            mTankTask.run()
            If MyHub.mBase.mLocalIsServer Then
                mTankTimer.run()
            Else
                MyHub.mModuleMain.mEvent.raiseTMMessage(Me, EnumTankMonitor.EnumTMMessage.mStatus, "运行为客户端", EMMessageStatus.mInfo)
            End If
            mTankView.run()
            Return New HandleResult(Of String)(EMHandleResult.handleOK)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("TankMonitorMain.Run", ex)
            MsgBox(getExtendName() & "无法启动" & vbCrLf & "参考错误：" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return New HandleResult(Of String)(EMHandleResult.handleFail, ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' halt runs first so workers see their halt flags before their objects are disposed. DoEvents
    ''' then lets queued UI messages run before the form goes. References are cleared even when
    ''' disposing is False, and disposedValue makes any later call do nothing.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.mClosing, "正在关闭罐监控模块...", EMMessageStatus.mInfo)
                halt()
                Application.DoEvents()
                MyHub.mModuleMainForm.Dispose()
                If mProperty IsNot Nothing Then mProperty.Dispose()
                If mTankView IsNot Nothing Then mTankView.Dispose()
                If mTankTask IsNot Nothing Then mTankTask.Dispose()
                If mTankTimer IsNot Nothing Then mTankTimer.Dispose()
                If mProtocolManager IsNot Nothing Then mProtocolManager.Dispose()
                If mTankFarm IsNot Nothing Then mTankFarm.Dispose()
                If mAlert IsNot Nothing Then mAlert.Dispose()
                If mRemoting IsNot Nothing Then mRemoting.Dispose()
                If mEvent IsNot Nothing Then mEvent.Dispose()
                If mProductManager IsNot Nothing Then mProductManager.Dispose()
                If mProperty IsNot Nothing Then Threading.Thread.Sleep(100)
                If _HistoryClearObject IsNot Nothing Then _HistoryClearObject.Clear()
                If mConfigDataProxy IsNot Nothing Then mConfigDataProxy.Dispose()
            End If
            mTankView = Nothing
            mTankTask = Nothing
            mTankTimer = Nothing
            mProtocolManager = Nothing
            mProductManager = Nothing
            mTankFarm = Nothing
            mAlert = Nothing
            mRemoting = Nothing
            mEvent = Nothing
            mUnitManager = Nothing
            _GlobalEvent = Nothing
            mProperty = Nothing
            mWaitRemoting = Nothing
            _HistoryClearObject = Nothing
            mConfigDataProxy = Nothing
        End If
        disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Off the UI thread this queues restart, not itself, on the form's thread and returns. On a
    ''' server it halts the task, protocols, farm and view, gives them 500 ms, then disposes and
    ''' clears them; the timer, alert and remoting are left alone. A client does nothing.
    ''' </summary>
    Public Sub disposeForRestart() Implements DalnoLix.IRestartCommander.disposeForRestart
        If MyHub.globalMainFormAdapter.getForm.InvokeRequired Then
            Dim xHandler As New restartHandler(AddressOf restart)
            MyHub.globalMainFormAdapter.getForm.BeginInvoke(xHandler, Nothing)
            Exit Sub
        End If
        If MyHub.mBase.mLocalIsServer Then
            If mTankTask IsNot Nothing Then mTankTask.mHalt = True
            If mProtocolManager IsNot Nothing Then mProtocolManager.mHalt = True
            If mTankFarm IsNot Nothing Then mTankFarm.mHalt = True
            If mTankView IsNot Nothing Then mTankView.mHalt = True
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.mRunning, "开始清理旧对像...")
            Threading.Thread.Sleep(500)
            If mTankView IsNot Nothing Then mTankView.Dispose()
            If mTankTask IsNot Nothing Then mTankTask.Dispose()
            If mProtocolManager IsNot Nothing Then mProtocolManager.Dispose()
            If mTankFarm IsNot Nothing Then mTankFarm.Dispose()
            mTankView = Nothing
            mTankTask = Nothing
            mProtocolManager = Nothing
            mTankFarm = Nothing
        End If
    End Sub

    ''' <summary>
    ''' A call from another thread is re-posted to the UI thread and returns at once. A client
    ''' leaves after restartCommonBegin, and a bad system configuration leaves before
    ''' restartCommonEnd; either way the Finally still resumes the alert and remoting. Choosing Yes
    ''' after an error restarts recursively, and each nested call runs its own Finally.
    ''' </summary>
    Public Overridable Sub restart() Implements DalnoLix.IRestartCommander.restart
        If MyHub.globalMainFormAdapter.getForm.InvokeRequired Then
            Dim xHandler As New Threading.ThreadStart(AddressOf restart)
            MyHub.globalMainFormAdapter.getForm.BeginInvoke(xHandler, Nothing)
            Exit Sub
        End If
        Try
            If Not restartCommonBegin().isTrue Then Exit Sub
            mProtocolManager = New TankProtocolManager
            mProtocolManager.init()
            mTankFarm = New TankFarm
            mTankFarm.init()
            mTankView = New TankViewManager
            mTankView.init()
            If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK Then Exit Sub
            restartCommonEnd()
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("TankMonitorMain.run", ex)
            If MsgBox("罐监控程序重启时遇到问题，是否再次尝试重启动?" & vbCrLf & ex.Message, MsgBoxStyle.YesNo, Application.ProductName) = MsgBoxResult.Yes Then
                restart()
            End If
        Finally
            restartCommonFinally()
        End Try
    End Sub

    ''' <summary>
    ''' The start of restart: suspend, then (server only) stop and dispose the old objects. A
    ''' client gets DoNothing and goes on to restartCommonFinally only.
    ''' </summary>
    Protected Function restartCommonBegin() As SuccessFailResult
        ' Suspends before the client check, so a client is suspended too and resumed by the
        ' Finally in restart.
        suspend()
        If Not MyHub.mBase.mLocalIsServer Then Return SuccessFailResult.mDoNothingResult
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.mBegin, "罐监控模块开始重启,停止旧对像...")
        ' Remoting stays suspended until restartCommonFinally calls comeback.
        If mRemoting IsNot Nothing Then mRemoting.suspend()
        disposeForRestart()
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.mRunning, "初始化新对像...")
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' The end of restart: runs the new tank farm, protocols, task and view.
    ''' </summary>
    Protected Sub restartCommonEnd()
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.mRunning, "运行新对像...")
        mTankFarm.start()
        ' Protocols start only if their init succeeded. The task is created anew because
        ' disposeForRestart disposed the old one.
        If mProtocolManager.mInitOK Then mProtocolManager.start()
        mTankTask = New TankTask
        mTankTask.init()
        mTankTask.run()
        mTankView.run()
        ' The ribbon's tank list shows the tanks of the new tank farm.
        MyHub.mModuleMainForm.bindTank()
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.mRunning, "新对像已成功启动...", EMMessageStatus.mSuccess)
        MyHub.mBase.mGlobalEvent.raiseEventAppLoadCompleted(Me)
    End Sub

    Protected Sub restartCommonFinally()
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.mEnd, "罐监控模块重启完成.")
        If mRemoting IsNot Nothing Then mRemoting.comeback()
        comeback()
    End Sub

    ''' <summary>
    ''' Finds classes in the executing assembly that implement an interface named "IHistoryClear",
    ''' matched by name. If the scan fails, the list keeps whatever was added before the failure,
    ''' possibly nothing, and later history clearing covers only those types.
    ''' </summary>
    Protected Overridable Sub searchClearObject()
        _HistoryClearObject = New List(Of Type)
        Dim xAssembly As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly
        Try
            For Each xType As Type In xAssembly.GetTypes
                If xType.IsClass AndAlso xType.GetInterface("IHistoryClear") IsNot Nothing Then _HistoryClearObject.Add(xType)
            Next
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "TankMonitorMain.searchClearObject")
            MyHub.mBase.mDebugLog.writerError("无法导入完整类型，系统可以继续运行，但将影响历史数据清理，无法长久稳定运行")
        End Try
    End Sub

    Public Overridable Sub clearHistory(pTime As Date) Implements DalnoLix.IBaseCommand.clearHistory
        If _HistoryClearObject IsNot Nothing AndAlso _HistoryClearObject.Count <> 0 Then
            Dim xError As Exception = Nothing
            For Each xType As Type In _HistoryClearObject
                ' A fresh instance per type on every call, disposed right after. An exception
                ' does not stop the remaining types; the first one is rethrown after them.
                Dim xClear As IHistoryClear = CType(Activator.CreateInstance(xType), IHistoryClear)
                Try
                    xClear.clearHistory(pTime)
                Catch ex As Exception
                    If xError Is Nothing Then xError = ex
                Finally
                    CType(xClear, IDisposable).Dispose()
                End Try
            Next
            If xError IsNot Nothing Then Throw xError
        End If
    End Sub

    ''' <summary>
    ''' Same create, clear, dispose and first-error rethrow per type as the dated overload, calling
    ''' the parameterless clearHistory.
    ''' </summary>
    Public Sub clearHistory()
        If _HistoryClearObject IsNot Nothing AndAlso _HistoryClearObject.Count <> 0 Then
            Dim xError As Exception = Nothing
            For Each xType As Type In _HistoryClearObject
                Dim xClear As IHistoryClear = CType(Activator.CreateInstance(xType), IHistoryClear)
                Try
                    xClear.clearHistory()
                Catch ex As Exception
                    If xError Is Nothing Then xError = ex
                Finally
                    CType(xClear, IDisposable).Dispose()
                End Try
            Next
            If xError IsNot Nothing Then Throw xError
        End If
    End Sub

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Restarts only while not halted, and only for a module-restart event whose user data equals
    ''' this module's extend key as an integer.
    ''' </summary>
    Private Sub _GlobalEvent_eGlobalEvent(sender As Object, e As GlobalEventArgs) Handles _GlobalEvent.eRestart
        If Not _Halt AndAlso e.mEvent = EMRestart.mModuleRestart AndAlso e.mUserData = CInt(MyHub.mModuleMain.getExtendKey()) Then
            restart()
        End If
    End Sub

    Private Sub _GlobalEvent_globalStatusChange(sender As Object, e As GlobalStatusChangedEventArgs) Handles _GlobalEvent.globalStatusChange
    End Sub

    Public Function needPassword() As Boolean Implements DalnoLix.IBaseCommand.needPassword, DalnoLix.Entity.IBaseCommander.needPassword
        Return True
    End Function

    Public ReadOnly Property mIsHalt As Boolean
        Get
            Return _Halt
        End Get
    End Property

    Public ReadOnly Property mInitOK As Boolean Implements DalnoLix.IBaseCommand.mInitOK, DalnoLix.Entity.IBaseCommander.mInitOK
        Get
            Return _InitResult.isTrue
        End Get
    End Property

    Public ReadOnly Property mSuspend As Boolean
        Get
            Return _Suspend
        End Get
    End Property

    ''' <summary>
    ''' Resumes the alert before clearing the flag. suspend works the other way: it sets the flag
    ''' first, then suspends the alert and pauses 500 ms. Both reach the alert through
    ''' MyHub.mModuleMain, which bindGlobalModule points at this object.
    ''' </summary>
    Public Function comeback() As Boolean Implements DalnoLix.IRestartCommander.comeback
        MyHub.mModuleMain.mAlert.comeback()
        _Suspend = False
        Return True
    End Function

    Public Function suspend() As Boolean Implements DalnoLix.IRestartCommander.suspend
        _Suspend = True
        MyHub.mModuleMain.mAlert.suspend()
        Threading.Thread.Sleep(500)
        Return True
    End Function

    Public Property mHalt As Boolean Implements DalnoLix.IBaseCommand.mHalt, DalnoLix.Entity.IBaseCommander.mHalt
        Get
            Return _Halt
        End Get
        Set(value As Boolean)
            _Halt = value
        End Set
    End Property

    ''' <summary>
    ''' Sets the module flag and the flag of each existing subsystem; nothing is disposed here.
    ''' </summary>
    Private Sub halt()
        mHalt = True
        If mTankTask IsNot Nothing Then mTankTask.mHalt = True
        If mTankTimer IsNot Nothing Then mTankTimer.mHalt = True
        If mTankFarm IsNot Nothing Then mTankFarm.mHalt = True
        If mTankView IsNot Nothing Then mTankView.mHalt = True
        If mProtocolManager IsNot Nothing Then mProtocolManager.mHalt = True
        If mAlert IsNot Nothing Then mAlert.mHalt = True
        If mRemoting IsNot Nothing Then mRemoting.mHalt = True
    End Sub

    ''' <summary>
    ''' 需应当重写的函数，主要用来委件级联初始化顺序及检查
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub bindGlobalModule(pMDI As DalnoLix.Contracts.Main.IMDIForm, pForm As FMTMMain)
        ' Must run before init: canClose, suspend, comeback and the client message in run reach
        ' this object back through MyHub.
        MyHub.globalMainFormAdapter = pMDI
        MyHub.mModuleMain = Me
        MyHub.mModuleMainForm = pForm
    End Sub
    ''' <summary>
    ''' Order: the form is created and published, the module is initialised, and only then is the
    ''' form merged into the MDI parent and initialised. Run-mode listeners are told last, and
    ''' _InitResult is set true.
    ''' </summary>
    Public Overridable Function initForm(pMDI As DalnoLix.Contracts.Main.IMDIForm) As SuccessFailResult
        Dim xForm As New FMTMMain
        bindGlobalModule(pMDI, xForm)
        Dim xResult = init()
        ' On failure the form is neither merged nor initialised, and mInitOK stays False.
        If Not xResult.isTrue Then Return xResult

        xForm.mergeMDI(pMDI)

        xForm.init()

        MyHub.mBase.mGlobalEvent.raiseRunModeChanged()
        Return _InitResult.setTrue
    End Function

    ''' <summary>
    ''' The host's commander calls (ICommander, IModuleCommander) hand on to initForm.
    ''' </summary>
    Private Function initFormCommander(pMDI As DalnoLix.IMDIForm) As HandleResult(Of String) Implements DalnoLix.IPluginCommander.initForm
        ' A pMDI that is not the contracts form interface arrives as Nothing.
        Return toHandleResult(initForm(TryCast(pMDI, DalnoLix.Contracts.Main.IMDIForm)))
    End Function

    Private Function initModuleForm(pMDI As DalnoLix.Contracts.Main.IMDIForm) As SuccessFailResult Implements DalnoLix.Entity.IModuleCommander.initForm
        Return initForm(pMDI)
    End Function

    Private Function initCommand() As HandleResult(Of String) Implements DalnoLix.IBaseCommand.init
        Return toHandleResult(init())
    End Function

    ''' <summary>
    ''' Success maps to handleOK; a failure carries its info text as the message.
    ''' </summary>
    Private Shared Function toHandleResult(pResult As SuccessFailResult) As HandleResult(Of String)
        If pResult.isTrue Then Return New HandleResult(Of String)(EMHandleResult.handleOK)
        Return New HandleResult(Of String)(EMHandleResult.handleFail, pResult.mInfo)
    End Function

    ''' <summary>
    ''' The redundancy result is not used, so init goes on whether or not remoting started.
    ''' </summary>
    Public Overridable Function init() As SuccessFailResult
        initCommonBegin()
        MyHub.mBase.mUserManager.mRightManager.addModulRightDefine(My.Resources.rRightDefine, "罐监控模块")
        initAndRunRedundancy()
        ' Creation order: alert (in initCommonBegin), protocol manager, tank farm, view, then
        ' timer (server only) and task.
        mProtocolManager = New TankProtocolManager
        mProtocolManager.init()
        mTankFarm = New TankFarm
        mTankFarm.init()
        mTankView = New TankViewManager
        mTankView.init()
        Return initCommonEnd()
    End Function

    ''' <summary>
    ''' The start of init that every tank monitor shares: events, config, units, properties,
    ''' products, history types and the alert, which must exist before the tank farm.
    ''' </summary>
    Protected Function initCommonBegin() As SuccessFailResult
        ' The config proxy, events, properties and products exist before searchClearObject and the
        ' alert. The unit manager cast throws if the host's unit manager is not a UnitManager.
        _GlobalEvent = MyHub.mBase.mGlobalEvent
        mConfigDataProxy = New ConfigDataProxy
        mConfigDataProxy.init()
        mEvent = New MyEvent
        mEvent.init()
        mUnitManager = CType(MyHub.mBase.mUnitManagerBase, UnitManager)
        mProperty = New MyProperty
        mProperty.init()
        mProductManager = New ProductManager
        mProductManager.init()
        searchClearObject()
        mAlert = New TankAlert
        mAlert.init()
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' Redundancy starts only on a server whose licence includes remoting, with remoting enabled
    ''' and a valid configuration; otherwise there is nothing to do (success). A failed init or run
    ''' disposes the manager and gives its reason back.
    ''' </summary>
    Protected Function initAndRunRedundancy() As SuccessFailResult
        ' After a successful run, WaitOne blocks the calling thread with no timeout until
        ' mWaitRemoting is set. The failure reason is read before disposal so it can be returned.
        If Not (MyHub.mBase.mLocalIsServer AndAlso MyHub.mBase.mSNControler.haveFunction(EnumSNFunction.mRemoting) AndAlso mProperty.mRemotingEnable AndAlso MyHub.mBase.mGlobalProperty.mSystemConfigOK) Then Return SuccessFailResult.mSuccessResult
        mWaitRemoting = New Threading.ManualResetEvent(False)
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.mBegin, "启动冗余模块,开始查找主机...")
        mRemoting = New TMRemotingManager
        Dim xResult = mRemoting.init()
        If xResult.mResult = EMHandleResult.handleOK Then xResult = mRemoting.run()
        Dim xInfo As String = xResult.mInfo
        If xResult.mResult = EMHandleResult.handleOK Then
            mWaitRemoting.WaitOne()
        Else
            mRemoting.Dispose()
            mRemoting = Nothing
        End If
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.mEnd, "冗余模块启动完成...")
        If mRemoting IsNot Nothing Then Return SuccessFailResult.mSuccessResult
        Return SuccessFailResult.createFailResult(xInfo)
    End Function

    ''' <summary>
    ''' The end of init: the timer (server only) and the task.
    ''' </summary>
    Protected Function initCommonEnd() As SuccessFailResult
        ' Only a server gets a timer; the task is created on both.
        If MyHub.mBase.mLocalIsServer Then
            mTankTimer = New TankTimer
            mTankTimer.init()
        End If
        mTankTask = New TankTask
        mTankTask.init()
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' The MEF container of the module's own assembly (this class's assembly), where the CIU888
    ''' compatibility lookups (ICIU888*ModbusConfig.*CompatibleCIUName) find their exports.
    ''' </summary>
    Public mMEFContainer As System.ComponentModel.Composition.Hosting.CompositionContainer

    ''' <summary>
    ''' Me.GetType is the runtime type, so a subclass in another assembly builds its catalog from
    ''' that assembly. A failure is logged and returned with its message.
    ''' </summary>
    Protected Function initMEFManager() As SuccessFailResult
        Try
            mMEFContainer = New System.ComponentModel.Composition.Hosting.CompositionContainer(New System.ComponentModel.Composition.Hosting.AssemblyCatalog(Me.GetType.Assembly))
            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "TankMonitorMain.initMEFManager")
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function

    Public Function getAppSetting() As DalnoLix.Contracts.Base.IAppConfigProxy
        Return MyHub.mBase.getAppSetting
    End Function

    ''' <summary>
    ''' Returns the manager of MyHub.mModuleMain, which is this object once bindGlobalModule has
    ''' run.
    ''' </summary>
    Public Overridable Function getUnitManager() As DalnoLix.Contracts.Base.IUnitManager
        Return MyHub.mModuleMain.mUnitManager
    End Function


End Class

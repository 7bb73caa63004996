Imports Lorvinix.ShareModule
Imports Lorvinix.Contracts.Share

''' <summary>
''' The output module as the main program creates it on the server (beginInnerExtends) and as the
''' export executor (TankMonitorExportExecutor) names it: it merges the output ribbon (FMTMFMain) into the main window,
''' takes the tank farm of the running tank monitor module and runs the exports of
''' TankMonitorExportBase (Modbus output, database export, OPC server) behind the licence bits.
''' </summary>
Public Class TankMonitorFacadeMain
    Inherits TankMonitorExportBase
    Implements DalnoLix.ICommander
    Implements DalnoLix.Entity.IModuleCommander

    Private _Form As FMTMFMain
    Private _InitOK As Boolean
    Private _Suspend As Boolean

    Public Function getExtendName() As String Implements DalnoLix.IBaseCommand.getExtendName, DalnoLix.Entity.IBaseCommander.getExtendName
        Return My.Resources.rModuleName
    End Function

    Public Function getExtendKey() As DalnoLix.ExtendModuleEnum Implements DalnoLix.ICommander.getExtendKey
        Return DalnoLix.ExtendModuleEnum.tankMonitorFacade
    End Function

    Private Function getModuleKey() As DalnoLix.Contracts.Base.ExtendModuleEnum Implements DalnoLix.Entity.IBaseCommander.getExtendKey
        Return CType(DalnoLix.ExtendModuleEnum.tankMonitorFacade, DalnoLix.Contracts.Base.ExtendModuleEnum)
    End Function

    ''' <summary>
    ''' The rights of the module for the rights tree (UserRight.addModulRightDefine).
    ''' </summary>
    Public Function getRightDefine() As String
        Return My.Resources.rRightDefine
    End Function

#Region "Start"
    ''' <summary>
    ''' Makes this the hub's module, reads the settings and the licence bits (init), and merges the
    ''' output ribbon and status bar into the main window.
    ''' </summary>
    Private Function initFormCore(pMDI As Object) As SuccessFailResult
        Try
            MyHub.mMain = Me
            MyHub.globalMainForm = TryCast(pMDI, DalnoLix.Contracts.Main.IMDIForm)
            init().throwIfFalse()
            MyHub.mBase.mUserManager.mRightManager.addModulRightDefine(getRightDefine, getExtendName)
            _Form = New FMTMFMain
            MyHub.mMyForm = _Form
            _Form.init().throwIfFalse()
            _Form.mergeMDI(MyHub.globalMainForm)
            AddHandler MyHub.mBase.mGlobalEvent.eRestart, AddressOf tankMonitorRestart
            _InitOK = True
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createFailResultAutoConcat(My.Resources.rFailedInit, ex)
        End Try
    End Function

    Public Function initForm(pMDI As DalnoLix.IMDIForm) As HandleResult(Of String) Implements DalnoLix.IPluginCommander.initForm
        Return toHandleResult(initFormCore(pMDI))
    End Function

    Private Function initModuleForm(pMDI As DalnoLix.Contracts.Main.IMDIForm) As SuccessFailResult Implements DalnoLix.Entity.IModuleCommander.initForm
        Return initFormCore(pMDI)
    End Function

    Private Function initCommand() As HandleResult(Of String) Implements DalnoLix.IBaseCommand.init
        Return toHandleResult(init())
    End Function

    ''' <summary>
    ''' The form follows the exports from here on; then the tank farm is taken and the licensed,
    ''' switched-on exports start.
    ''' </summary>
    Public Function run() As HandleResult(Of String) Implements DalnoLix.IBaseCommand.run
        If _Form IsNot Nothing Then _Form.start()
        initTankFarm()
        Return toHandleResult(start())
    End Function

    ''' <summary>
    ''' The tank farm of the tank monitor module (or its LNG form) that runs in this program.
    ''' </summary>
    Protected Overrides Function initTankFarm() As SuccessFailResult
        For Each lKey As DalnoLix.ExtendModuleEnum In {DalnoLix.ExtendModuleEnum.tankMonitor, DalnoLix.ExtendModuleEnum.tankMonitorLNG}
            If MyHub.mBase.mySystemExtend.ContainsKey(lKey) Then
                Dim lMonitor As DalnoLix.TankMonitor.TankMonitorMain = TryCast(MyHub.mBase.mySystemExtend(lKey), DalnoLix.TankMonitor.TankMonitorMain)
                If lMonitor IsNot Nothing AndAlso lMonitor.mTankFarm IsNot Nothing Then
                    mTankFarm = lMonitor.mTankFarm
                    Return SuccessFailResult.mSuccess
                End If
            End If
        Next
        Return SuccessFailResult.createDoNothing(My.Resources.rTankMonitorNotRunning)
    End Function

    Private Shared Function toHandleResult(pResult As SuccessFailResult) As HandleResult(Of String)
        If pResult.mResult = EMSuccessFail.resultFail Then Return New HandleResult(Of String)(EMHandleResult.handleFail, pResult.mInfo)
        Return New HandleResult(Of String)(EMHandleResult.handleOK, pResult.mInfo)
    End Function
#End Region

#Region "Restart all exports"
    ''' <summary>
    ''' Closes every export, takes the tank monitor's current tank farm again and reopens the
    ''' licensed, switched-on exports; the result joins the three open results.
    ''' </summary>
    Public Async Function restartAllExportAsync() As Task(Of SuccessFailResult)
        closeModbusExport()
        closeDBExport()
        Await closeOPCServerAsync()
        initTankFarm()
        raiseEventRebindTankMonitorCompleted()
        Dim lResult As SuccessFailResult = Await Task.Run(Function() SuccessFailResult.filtrateFailResult(checkAndOpenModbusExport(), checkAndOpenDatabaseExport(), checkAndOpenOPCServer()))
        raiseEventRunStatusChanged()
        Return lResult
    End Function

    Public Sub restart() Implements DalnoLix.IRestartCommander.restart
        restartAllExportAsync()
    End Sub

    Public Function suspend() As Boolean Implements DalnoLix.IRestartCommander.suspend
        _Suspend = True
        Return pauseMe().isTrue
    End Function

    Public Function comeback() As Boolean Implements DalnoLix.IRestartCommander.comeback
        _Suspend = False
        Return resumeMe().isTrue
    End Function

    Public Sub disposeForRestart() Implements DalnoLix.IRestartCommander.disposeForRestart
        closeModbusExport()
        closeDBExport()
        If mOPCServer IsNot Nothing Then
            mOPCServer.Dispose()
            mOPCServer = Nothing
        End If
    End Sub

    ''' <summary>
    ''' A restart of the tank monitor module (or its LNG form) replaces its tank farm: the exports
    ''' pause before it and, after it, take the module's new tank farm and go on.
    ''' </summary>
    Private Sub tankMonitorRestart(sender As Object, e As DalnoLix.GlobalEventArgs)
        If e.mExtendModule <> DalnoLix.ExtendModuleEnum.tankMonitor AndAlso e.mExtendModule <> DalnoLix.ExtendModuleEnum.tankMonitorLNG Then Return
        If e.mEvent = DalnoLix.Entity.EMRestart.preRestart Then
            suspend()
        ElseIf e.mEvent = DalnoLix.Entity.EMRestart.postRestart Then
            initTankFarm()
            raiseEventRebindTankMonitorCompleted()
            comeback()
        End If
    End Sub
#End Region

#Region "Commander"
    ''' <summary>
    ''' The main program's run lock: while the built-in output runs, the lock time is kept 30 s
    ''' ahead, so the export executor (TankMonitorExportExecutor) does not run the exports a second time.
    ''' </summary>
    Protected Overrides Sub intervalSetLock(sender As Object, e As EventArgs)
        If mHalt OrElse MyHub.mBase.mHalt OrElse mProperty Is Nothing Then Exit Sub
        mProperty.mRunLockTime = Date.Now.AddSeconds(30)
        mProperty.mStandAlone = False
        mProperty.save("mRunLock")
    End Sub

    Public Function canClose() As OKCancelResult Implements DalnoLix.Entity.IBaseCommander.canClose
        If mOPCServer IsNot Nothing Then Return mOPCServer.canClose()
        Return OKCancelResult.mOK
    End Function

    Public Function closingCancel() As Boolean Implements DalnoLix.IBaseCommand.closingCancel
        Return canClose().mResult <> EMOKCancel.resultOK
    End Function

    Public Function needPassword() As Boolean Implements DalnoLix.IBaseCommand.needPassword, DalnoLix.Entity.IBaseCommander.needPassword
        Return False
    End Function

    Public Sub clearHistory(pTime As Date) Implements DalnoLix.IBaseCommand.clearHistory
    End Sub

    Public ReadOnly Property mInitOK As Boolean Implements DalnoLix.IBaseCommand.mInitOK, DalnoLix.Entity.IBaseCommander.mInitOK
        Get
            Return _InitOK
        End Get
    End Property

    Private Property mHaltCommand As Boolean Implements DalnoLix.IBaseCommand.mHalt, DalnoLix.Entity.IBaseCommander.mHalt
        Get
            Return mHalt
        End Get
        Set(value As Boolean)
            mHalt = value
        End Set
    End Property

    ''' <summary>
    ''' The exports are closed by the base; the output ribbon leaves the main window with the form.
    ''' </summary>
    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then RemoveHandler MyHub.mBase.mGlobalEvent.eRestart, AddressOf tankMonitorRestart
        MyBase.Dispose(disposing)
        If disposing AndAlso _Form IsNot Nothing Then
            _Form.Dispose()
            _Form = Nothing
        End If
    End Sub
#End Region

End Class

' Drives the application's life: Main installs global exception handlers, shows the splash,
' prepares the environment and the main form, starts the inner modules, add-ins, plug-ins and
' option pages, then hands control to a single-instance application run. Start-up goes in a fixed
' order: systemEnviomentInit, systemInit, the main form's initMyControls, then systemBegin, each
' later step using the shared mBase, mMainForm and mAddInManager that earlier steps set. An
' exception from any of them reaches Main's Catch, which logs or reports it and, on a failed
' result, asks mBase to reset the environment. systemCanClose, needPassword and systemClose later
' query and shut down the modules that beginInnerExtends registered in mBase.mySystemExtend.
Option Strict Off
Option Explicit On

Imports System.Threading
Imports DalnoLix.Entity
Imports DalnoLix.Contracts.Base
Imports DalnoLix.TankMonitor
Imports DalnoLix.TankMonitor.LNG
Imports DalnoLix.TankMonitorFacade
Imports Lorvinix.Multilingual
Imports Lorvinix.ShareModule
Imports Lorvinix.Contracts.Share
Friend Module GlobalManager

    ''' <summary>
    ''' Starts True and is set True again by systemBegin; it turns False only once the inner modules
    ''' have all begun, so an early return or an exception before that point leaves it True.
    ''' </summary>
    Friend mSystemBegin As Boolean = True
    Friend mSystemForceClose As Boolean = False



    <STAThread()>
    Public Sub Main(pArgs() As String)
        ' The exception mode is set and both handlers are attached before any form is created, so
        ' errors in the start-up below already reach the global handlers;
        ' SetUnhandledExceptionMode throws once a window exists.
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException, True)
        AddHandler Application.ThreadException, AddressOf MyGloablException.MyApplicationUI_UnhandledException
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf MyGloablException.MyDomainUnhandledExceptionHandler


        Dim lResult As SuccessFailResult = SuccessFailResult.mDoNothing
        Dim lExitApp As Boolean = False
        Try
            ' A False result from the environment step is turned into an exception, so nothing
            ' below runs and the generic Catch handles it.
            systemEnviomentInit.throwIfFalse()

            Application.EnableVisualStyles()
            Dim mSpash As FrmSplash = Nothing
            mSpash = My.Forms.FrmSplash
            ' The inner Try only guarantees that the splash closes whether or not the init steps
            ' succeed; their exceptions still go on to the outer Catch.
            Try
                mSpash.Show()

                mMainForm = My.Forms.FMMain
                ' The main form's window handle is made to exist before systemInit and the module
                ' start-up run against the form.
                If mMainForm.IsHandleCreated = False Then
                    mMainForm.createFormHandle()
                End If

                systemInit.throwIfFalseOrNothing()

                mMainForm.initMyControls.throwIfFalse()
                ' lResult keeps systemBegin's result so the Finally below can see whether start-up
                ' failed.
                lResult = systemBegin.throwIfFalseOrNothing()
            Finally
                If mSpash Is Nothing = False Then
                    mSpash.Close()
                End If
            End Try


            ' Reached only when every start-up step above returned without an exception.
            Dim lApp As New SingleInstanceApplication
            lApp.Run(pArgs)

        Catch lEx As CancelException
            ' A CancelException is logged and the process ends here, without the message box of
            ' the generic case.
            mBase?.mDebugLog?.writerError("Main", lEx, lEx.Message)
            End
        Catch ex As Exception
            mBase?.mDebugLog?.writerError("Main", ex, ex.Message)
            ' Turning the exception into lResult is what makes the Finally below try to reset the
            ' environment.
            lResult = SuccessFailResult.createResultByException(ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Main")
            'System Error, Can not continue to run. Exit application
            lExitApp = True
        Finally
            ' Only a failed lResult resets the environment, and nothing is reset while mBase is
            ' Nothing.
            If lResult.isFalse Then
                If mBase Is Nothing = False Then
                    Dim lretResetEnv As SuccessFailResult = mBase.resetSystemEnvironment()
                    If lretResetEnv.isFalse OrElse lretResetEnv.isTrue Then
                        MsgBox(lretResetEnv.mInfo, MsgBoxStyle.OkOnly, "")
                    End If
                End If
            End If

        End Try
        ' The generic error path ends the process only after the Finally above has run.
        If lExitApp Then End


    End Sub

    Private Function setCulture() As SuccessFailResult
        Try
            ' The culture name is cleared before MultilingualHelper applies the configured one; a
            ' failure to read the configuration shows a message and returns mDoNothing rather than
            ' a failure result.
            mBase.currentCultureName = String.Empty
            mMultilingualHelper = New MultilingualHelper()
            mMultilingualHelper.applyCultureByConfig()
            Return SuccessFailResult.mSuccess
        Catch lEx As Exception
            MessageBox.Show($"{My.Resources.rErrReadMultiLangConfig}:" & lEx.Message, "")
            Return SuccessFailResult.mDoNothing
        End Try
    End Function


    Public Function systemEnviomentInit() As SuccessFailResult
        Try
            ' MyHub.init runs before the culture is set; either step's failure becomes an
            ' exception and is returned as a result built from it.
            MyHub.init().throwIfFalse()
            setCulture().throwIfFalse()
            Return SuccessFailResult.mSuccess
        Catch lEx As Exception
            Return SuccessFailResult.createResultByException(lEx)
        End Try

    End Function

    Public Function systemInit() As SuccessFailResult
        Try
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.InfoSystem, $"{My.Resources.rAppInitBegin}...")

            ' The delay caller behind mBase.mDelayAgent (the status bar clears its messages with it).
            Dim lDelayCaller As New DalnoLix.ShareModule.DelayCaller()
            lDelayCaller.start()
            mBase.mDelayAgent = lDelayCaller
            ' The database connection as add-ins get it (mBase.mConnectionProvider).
            mBase.mConnectionProvider = New ConnectionProvider()
            ' The units the modules show and convert with (mBase.mUnitManagerBase, the tank monitor's unit manager).
            mBase.mUnitManagerBase = DalnoLix.ShareModule.UnitManagerBase.singleton

            ' mBase.init runs only after the delay agent, connection provider and unit manager
            ' above have been set on mBase.
            mBase.init.throwIfFalse()

            Return SuccessFailResult.mSuccess
        Catch lEx As Exception
            Return SuccessFailResult.createResultByException("System init failed", lEx)
        End Try
    End Function


    ''' <summary>
    ''' initMainForm, inner modules, mBase.start, then option pages. resultDoNothing from
    ''' initMainForm or start, or any non-Success from the modules, ends startup early with that
    ''' result.
    ''' </summary>
    Public Function systemBegin() As SuccessFailResult
        mSystemBegin = True
        Try
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.InfoSystem, $"{My.Resources.rInitInnerModule}...")
            Dim lRetInit As SuccessFailResult = mBase.initMainForm(mMainForm)
            ' Only resultDoNothing stops here; any other result from initMainForm falls through
            ' and start-up goes on.
            Select Case lRetInit.mResult
                Case EMSuccessFail.resultDoNothing
                    mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.InfoSystem, $"{My.Resources.rAppStartFailedAndExitApp}...")
                    Return lRetInit.getSelf()

                Case EMSuccessFail.resultSuccess
            End Select

            ' The add-in manager is prepared before the inner modules begin; its result is not
            ' checked.
            init()

            ' beginInnerExtends returns success or throws, and a throw from a failing module lands
            ' in this function's Catch as a failure result.
            Dim lretExtend As SuccessFailResult = beginInnerExtends()
            Select Case lretExtend.mResult
                Case EMSuccessFail.resultSuccess
                    'do nothing
                Case Else
                    Return lretExtend.getSelf()
            End Select

            mSystemBegin = False

            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.InfoSystem, $"{My.Resources.rAppInitCompleteAndStartApp}...")

            Dim lResultStart As SuccessFailResult = mBase.start()
            If lResultStart.mResult = EMSuccessFail.resultDoNothing Then
                mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.InfoSystem, $"{My.Resources.rAppStartFailedAndExitApp}...")

                Return lResultStart
            End If
            ' The warehouse name is appended to the main form's caption after a run of spaces.
            mMainForm.Text = mMainForm.Text & "          " & mBase.mGlobalProperty.mWarehouseName

            mBase.mAppLog.addSystemLog(EMLogType.comm, ExtendModuleEnum.manager, My.Resources.rSystemStart)
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.InfoSystem, $"{My.Resources.rSystemStart}{My.Resources.rEmptyOrSpace}{My.Resources.rComplete}...")

            ' start() (add-ins, plug-ins, option pages) runs last, and its result is merged with
            ' mBase.start's through filtrateFailResult.
            Return SuccessFailResult.filtrateFailResult(lResultStart, start())
        Catch lEx As Exception
            ' Any exception here, including a module's MAXStartException, is logged and returned
            ' as a failure result whose text carries the exception message.
            mBase?.mDebugLog?.writerError(mBase, lEx, $"{My.Resources.rSystemStart}{My.Resources.rEmptyOrSpace}{My.Resources.rFailure}")
            Return SuccessFailResult.createFailResult($"{My.Resources.rSystemStart}{My.Resources.rEmptyOrSpace}{My.Resources.rFailure}:" & lEx.Message)
        End Try

    End Function

    Private Function init() As SuccessFailResult
        ' The add-in manager is created once and kept across calls; init is called on it each
        ' time.
        If mAddInManager Is Nothing Then
            mAddInManager = New AddInManager
        End If
        mAddInManager.init()
        Return SuccessFailResult.mSuccessResult
    End Function

    Private Function run() As SuccessFailResult
        ' Only a findAddIns failure skips the add-ins. The results of showAddIn and run are
        ' discarded, so neither can fail startup.
        Dim lResult0 As SuccessFailResult = mAddInManager.findAddIns()
        If lResult0.mResult = EMSuccessFail.resultSuccess Then
            Dim lResult1 As SuccessFailResult = mMainForm.showAddIn
            lResult1 = Nothing
            Dim lResult As SuccessFailResult = mAddInManager.run()
            lResult = Nothing
        End If
        lResult0 = Nothing
        Return SuccessFailResult.mSuccessResult
    End Function

    Private Function start() As SuccessFailResult
        Try
            ' The add-ins: found, their ribbon shown, then started.
            run()

            ' The running version is written to the global properties and saved on every start.
            mBase.mGlobalProperty.mApplicationVersion = getCurrentVersion()
            mBase.mGlobalProperty.save("mApplicationVersion")

            ' The plug-in manager lists the plug-ins and add-ins for the add-ins option page, and
            ' loads and runs the plug-ins that are switched on.
            Dim lPluginManager As New PluginsManager
            ' The plug-in manager is stored on mBase even when its init fails; only a successful
            ' init loads and calls the outer extensions.
            mBase.mPluginManager = lPluginManager
            If lPluginManager.init().isTrue Then
                lPluginManager.loadOuterExtends()
                lPluginManager.callOuterExtends()
            End If

            ' Option pages are registered in this order; the data-save and advanced pages only
            ' when this computer is the monitoring host.
            mBase.registerOptionConfigType(GetType(OptionNormal))
            mBase.registerOptionConfigType(GetType(OptionSafe))
            If mBase.isMonitHost Then mBase.registerOptionConfigType(GetType(OptionDataSave))
            mBase.registerOptionConfigType(GetType(OptionView))
            mBase.registerOptionConfigType(GetType(OptionAddins))
            If mBase.isMonitHost Then mBase.registerOptionConfigType(GetType(OptionAdvance))

            Return SuccessFailResult.mSuccess
        Catch lEx As Exception
            Return SuccessFailResult.createResultByException(lEx)
        End Try


    End Function


    ''' <summary>
    ''' Creates the inner modules the licence and this computer select: the tank monitor or, when it
    ''' is not selected, its LNG form, and the output module on the server. A module is registered in
    ''' mySystemExtend only after initForm and run; a module that fails is disposed and the start
    ''' ends with its error.
    ''' </summary>
    Friend Function beginInnerExtends() As SuccessFailResult
        If mBase.needRunModule(ExtendModuleEnum.tankMonitor) Then
            startInnerExtend(AddressOf createTankMonitor, My.Resources.rInitTankMonitorModule)
        ElseIf mBase.needRunModule(ExtendModuleEnum.tankMonitorLNG) Then
            startInnerExtend(AddressOf createTankMonitorLNG, My.Resources.rInitTankMonitorModule)
        End If

        ' The output module runs only on the server, even when it is selected.
        If mBase.needRunModule(ExtendModuleEnum.tankMonitorFacade) AndAlso mBase.mLocalIsServer Then
            startInnerExtend(AddressOf createTankMonitorFacade, My.Resources.rInitTMOutputModule)
        End If
        Return SuccessFailResult.mSuccess
    End Function

    ''' <summary>
    ''' A Nothing from pCreate skips the module without error. If pCreate itself throws, the
    ''' original exception is rethrown unchanged; once a commander exists, any failure in initForm,
    ''' run or registration disposes it and raises a MAXStartException naming the module.
    ''' </summary>
    Private Sub startInnerExtend(pCreate As Func(Of ICommander), pBusyInfo As String)
        Dim lCmd As ICommander = Nothing
        Try
            lCmd = pCreate()
            If lCmd Is Nothing Then Return
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.InfoSystem, $"{pBusyInfo}...")
            CType(lCmd, IModuleCommander).initForm(mMainForm)      ' the host form is the contracts' IMDIForm (DalnoLix.Contracts.Main)
            lCmd.run()
            mBase.mySystemExtend.Add(lCmd.getExtendKey, lCmd)
        Catch ex As Exception
            If lCmd IsNot Nothing Then
                lCmd.Dispose()
                Throw New MAXStartException(String.Format(My.Resources.rErrorStartModuleFmt, lCmd.getExtendName, ex.Message), ex)
            Else
                Throw
            End If
        End Try
    End Sub

    ' Each module is created here once its project is in the build; until then there is none.
    Private Function createTankMonitor() As ICommander
        Return New DalnoLix.TankMonitor.TankMonitorMain()
    End Function

    Private Function createTankMonitorLNG() As ICommander
        Return New DalnoLix.TankMonitor.LNG.TankMonitorLNGMain()
    End Function

    Private Function createTankMonitorFacade() As ICommander
        Return New DalnoLix.TankMonitorFacade.TankMonitorFacadeMain()
    End Function

    Public Function getCurrentVersion() As Long
        Return CLng(My.Application.Info.Version.Major) * CLng(100000000) +
                CLng(My.Application.Info.Version.Minor * 1000000) +
                CLng(My.Application.Info.Version.Build * 10000) +
                CLng(My.Application.Info.Version.Revision)
    End Function

    Friend Function systemCanClose() As OKCancelResult
        ' Closing is refused while the database connection is in any busy state other than None or
        ' Loading, before any module is asked.
        If mBase.mConnectionBusy = EMConnectionBusy.None OrElse mBase.mConnectionBusy = EMConnectionBusy.Loading Then
        Else
            Return OKCancelResult.createCancel($"{My.Resources.rDatabaseBusy},{My.Resources.rLaterCloseSystem}.")
        End If

        Try
            ' Each registered module, then the add-in manager, is asked in turn; the first cancel
            ' becomes an exception and is returned as the result, so later modules and the add-in
            ' manager are not asked.
            For Each lModuleCommander As IModuleCommander In mBase.mySystemExtend.Values
                If lModuleCommander Is Nothing = False Then
                    lModuleCommander.canClose.throwIfCancel()
                End If
            Next
            mAddInManager.canClose.throwIfCancel()
            Return OKCancelResult.mOK
        Catch ex As Exception
            Return OKCancelResult.createResultByException(ex)
        End Try
    End Function

    Friend Function needPassword() As Boolean
        ' No password is asked while the system configuration is not OK; otherwise one module
        ' needing a password is enough to return True.
        If mBase.mGlobalProperty.mSystemConfigOK = False Then Return False
        For Each lModuleCommander As IModuleCommander In mBase.mySystemExtend.Values
            If lModuleCommander Is Nothing = False Then
                If lModuleCommander.needPassword Then
                    Return True
                End If
            End If
        Next

        Return False
    End Function

    Public Sub systemClose()
        Try
            ' Shutdown order: closing event, add-in disposal, each module halted before disposal,
            ' logout, then the closed event and mBase.mHalt. An exception at any step skips the
            ' rest and is logged and shown.
            mBase.mGlobalEvent.raiseBusyInfo(mBase, BusyStatusEnum.InfoSystem, $"{My.Resources.rCloseAllForm}...")
            mBase.mGlobalEvent.raiseSystemClosing(mMainForm)
            '关闭加载模块
            mAddInManager.Dispose()
            Threading.Thread.Sleep(100)

            mBase.mAppLog.addSystemLog(EMLogType.comm, ExtendModuleEnum.manager, My.Resources.rSystemShutdown)
            '全てExtendModuleの停止
            For Each lModuleCommander As IModuleCommander In mBase.mySystemExtend.Values
                If lModuleCommander Is Nothing = False Then
                    lModuleCommander.mHalt = True   'Hanging all Async
                    lModuleCommander.Dispose()
                End If
            Next
            mBase.mGlobalEvent.raiseBusyInfo(mBase, BusyStatusEnum.InfoSystem, $"{My.Resources.rCloseExtendModule}...")

            If mBase.mUserManager.isLogin Then
                mBase.mGlobalEvent.raiseBusyInfo(mBase, BusyStatusEnum.InfoSystem, $"{My.Resources.rLogoutUser}...")
                mBase.mUserManager.logout(True)
            End If

            ' The global exception handlers are removed only after modules are disposed and the
            ' user is logged out, so errors raised during those steps still reach them.
            RemoveHandler AppDomain.CurrentDomain.UnhandledException, AddressOf MyGloablException.MyDomainUnhandledExceptionHandler

            RemoveHandler Application.ThreadException, AddressOf MyGloablException.MyApplicationUI_UnhandledException

            mBase.mGlobalEvent.raiseBusyInfo(mBase, BusyStatusEnum.InfoSystem, $"{My.Resources.rSystemShutdown}...")

            mBase.mGlobalEvent.raiseSystemClosed(mMainForm)
            mBase.mHalt = True

        Catch ex As Exception
            mBase?.createExceptionResultAndLogAndMsgbox("{9E358386-AFDB-4950-92EF-A6613FDB8AEF}", ex, "systemClose")
        End Try

    End Sub

End Module

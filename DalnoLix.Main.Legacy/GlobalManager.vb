' Drives application startup and shutdown around a splash screen and the single-instance main
' application. Main shows the splash, assigns the main form and calls systemBegin. systemBegin
' initializes the base, the add-in manager and the built-in monitoring modules, starts the base,
' then finds and runs add-ins, posting progress as busy events that the splash displays. Each step
' returns a success/fail result, and the first failure stops the chain. systemCanClose,
' needPassword and systemClose walk the module collections in mBase that beginInnerExtends fills,
' and systemClose releases them before disposing mBase.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV104
Imports Lorvinix.ShareModuleV103

Friend Module GlobalManager

    ''' <summary>
    ''' Each systemBegin call sets this to True, and it goes back to False only after the built-in
    ''' modules have started.
    ''' </summary>
    Friend mSystemBegin As Boolean = True
    Friend mSystemAutoClose As Boolean = False
    Public Enum EnumFormIndex
        indexForm = 1
    End Enum


    <STAThread()> _
    Public Sub Main(ByVal pArgs As String())
        ' The handlers are registered before any form exists, so exceptions during splash and
        ' initialization also reach them; CatchException routes UI-thread exceptions to
        ' ThreadException.
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException, True)
        AddHandler Application.ThreadException, AddressOf MyGloablException.MyApplicationUI_UnhandledException
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf MyGloablException.MyDomainUnhandledExceptionHandler
        Application.EnableVisualStyles()
        Dim splash As FrmSplash = Nothing
        Try
            splash = My.Forms.FrmSplash
            Dim lApp As SingleInstanceApplication
            Try
                splash.Show()
                ' Lets the splash paint before the blocking initialization runs on this same
                ' thread.
                Application.DoEvents()
                ' This must be set before systemBegin, which hands it to modules and appends to
                ' its title.
                mMainForm = My.Forms.FMMain
                '开始初始化，同时显示SPLASH界面
                Dim lInitResult As SuccessFailResult = systemBegin()
                If lInitResult.mResult <> EMSuccessFail.Success Then
                    MsgBox("系统启动过程中出现问题：" & lInitResult.mInfo & ",系统将退出", MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    Application.Exit()
                    ' Return still runs the Finally below, so the splash closes and the
                    ' single-instance application is never started.
                    Return
                End If
                lInitResult = Nothing
            Finally
                ' Runs on success, on a fail result and on an exception alike; closing the splash
                ' also ends its busy-event subscription.
                If splash IsNot Nothing Then
                    splash.Close()
                End If
            End Try
            lApp = New SingleInstanceApplication
            lApp.Run(pArgs)
        Catch lEx As CancelException
            ' A CancelException ends the process after logging, with no message box; any other
            ' exception also shows its message under the main form's title.
            mBase.mDebugLog.writerError(mMainForm, lEx, lEx.Message)
            End
        Catch ex As Exception
            mBase.mDebugLog.writerError(mMainForm, ex, ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, mMainForm.Text)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Steps run in a fixed order: base init, add-in manager init, built-in modules, base run,
    ''' title and log, then add-ins. Exceptions are caught here and turned into a fail result,
    ''' including the MAXStartException thrown by beginInnerExtends.
    ''' </summary>
    Public Function systemBegin() As SuccessFailResult
        mSystemBegin = True
        Try
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Busy, "系统开始初始化...")
            Dim lResult As HandleResult(Of String) = mBase.init()
            If lResult.mResult <> EMHandleResult.Success Then
                Return SuccessFailResult.createFailResult(lResult.mInfo)
            End If
            lResult = Nothing
            Dim lResult1 As SuccessFailResult = init()
            If lResult1.mResult <> EMSuccessFail.Success Then
                Return SuccessFailResult.createFailResult(lResult1.mInfo)
            End If
            lResult1 = Nothing
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Busy, "初始化内置模块...")
            Dim lIResult As SuccessFailResult = beginInnerExtends()
            If lIResult.mResult <> EMSuccessFail.Success Then
                Return lIResult.getSelf
            End If
            lIResult = Nothing
            mSystemBegin = False
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Busy, "初始化完成，开始启动系统...")
            Dim lHResult As HandleResult(Of String) = mBase.run()
            If lHResult.mResult <> EMHandleResult.Success Then
                mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Busy, "启动系统不成功，系统退出...")
                Return SuccessFailResult.createFailResult(lHResult.mInfo)
            End If
            lHResult = Nothing
            With mMainForm
                ' Because &= appends, each successful pass adds ten spaces and the warehouse name
                ' to the title again.
                .Text &= "          " & mBase.mGlobalProperty.mWarehouseName

            End With
            mBase.mAppLog.addSystemLog(EMLogType.Normal, ExtendModuleEnum.Main, "系统启动")

            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Busy, "系统启动完成...")
            Dim lResult2 As SuccessFailResult = run()
            If lResult2.mResult <> EMSuccessFail.Success Then
                Return SuccessFailResult.createFailResult(lResult2.mInfo)
            End If
            lResult2 = Nothing
            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            ' Guarded because the failure may come before mBase or its debug log exist.
            If mBase IsNot Nothing AndAlso mBase.mDebugLog IsNot Nothing Then
                mBase.mDebugLog.writerError(mBase, ex, "启动失败")
            End If
            Return SuccessFailResult.createFailResult("启动失败:" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Creates the add-in manager only when none exists and otherwise reuses it. It always reports
    ''' success, so an exception from init reaches systemBegin's catch instead.
    ''' </summary>
    Private Function init() As SuccessFailResult
        If mAddInManager Is Nothing Then
            mAddInManager = New AddInManager
        End If
        mAddInManager.init()
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' The results of showAddIn and of the manager's run are discarded. If findAddIns fails, the
    ''' add-ins are skipped, but the version is still stored and saved, and success is returned.
    ''' </summary>
    Private Function run() As SuccessFailResult
        Dim lResult0 As SuccessFailResult = mAddInManager.findAddIns()
        If lResult0.mResult = EMSuccessFail.Success Then
            Dim lResult1 As SuccessFailResult = mMainForm.showAddIn
            lResult1 = Nothing
            Dim lResult As SuccessFailResult = mAddInManager.run()
            lResult = Nothing
        End If
        lResult0 = Nothing
        mBase.mGlobalProperty.mApplicationVersion = getCurrentVersion()
        mBase.mGlobalProperty.save("mApplicationVersion")
        Return SuccessFailResult.mSuccessResult
    End Function

    Public Function getCurrentVersion() As Int64
        Return CLng(My.Application.Info.Version.Major) * CLng(100000000) + CLng(My.Application.Info.Version.Minor * 1000000) + CLng(My.Application.Info.Version.Build * 10000) + CLng(My.Application.Info.Version.Revision)
    End Function

    ''' <summary>
    ''' At most one tank monitor starts, and the MAX one wins over LNG when both are configured; the
    ''' output facade starts only on the server. A module that fails to start is disposed and
    ''' reported as a MAXStartException, so the rest are not attempted.
    ''' </summary>
    Friend Function beginInnerExtends() As SuccessFailResult

        If mBase.needRunModule(ExtendModuleEnum.TankMonitor) Then
            Dim lCmd As ICommander = Nothing
            Try
                lCmd = New DalnoLix.TankMonitor.TankMonitorMain()
                mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Busy, "初始化MAX罐监控模块...")
                lCmd.initForm(mMainForm)
                lCmd.run()
                mBase.mySystemExtend.Add(lCmd.getExtendKey, lCmd)
            Catch ex As Exception
                If lCmd IsNot Nothing Then
                    lCmd.Dispose()
                    ' The module name appears twice in the message, before the error text and
                    ' again before the cancellation note.
                    Dim lMsg As String = String.Format("启动模块{0}时出现错误:{1} {0}取消运行!", lCmd.getExtendName, ex.Message)
                    Throw New MAXStartException(lMsg, ex)
                Else
                    ' Here lCmd is Nothing because the constructor itself threw, so the original
                    ' exception propagates.
                    Throw ex
                End If
            End Try
        ElseIf mBase.needRunModule(ExtendModuleEnum.TankMonitorLNG) Then
            Dim lCmd As ICommander = Nothing
            Try
                lCmd = New DalnoLix.TankMonitor.LNG.TankMonitorLNGMain()
                mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Busy, "初始化LNG罐监控模块...")
                lCmd.initForm(mMainForm)
                lCmd.run()
                mBase.mySystemExtend.Add(lCmd.getExtendKey, lCmd)
            Catch ex As Exception
                If lCmd IsNot Nothing Then
                    lCmd.Dispose()
                    Dim lMsg As String = String.Format("启动模块{0}时出现错误:{1} {0}取消运行!", lCmd.getExtendName, ex.Message)
                    Throw New MAXStartException(lMsg, ex)
                Else
                    Throw ex
                End If
            End Try
        Else
            '出其他模块管理
        End If

        ' Runs independently of the branch above, after whichever monitor was started.
        If mBase.needRunModule(ExtendModuleEnum.TankMonitorOuter) AndAlso mBase.mLocalIsServer Then
            Dim lCmd As ICommander = Nothing
            Try
                lCmd = New DalnoLix.TankMonitorFacade.TankMonitorFacadeMain()
                mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Busy, "初始化罐监控输出模块...")
                lCmd.initForm(mMainForm)
                lCmd.run()
                mBase.mySystemExtend.Add(lCmd.getExtendKey, lCmd)
            Catch ex As Exception
                If lCmd IsNot Nothing Then
                    lCmd.Dispose()
                    Dim lMsg As String = String.Format("启动模块{0}时出现错误:{1} {0}取消运行!", lCmd.getExtendName, ex.Message)
                    Throw New MAXStartException(lMsg, ex)
                Else
                    Throw ex
                End If
            End Try
        End If
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' Refuses closing while the database connection is busy, then asks built-in modules, outer
    ''' plugins and the add-in manager in that order; the first non-OK answer is returned as is.
    ''' </summary>
    Friend Function systemCanClose() As OKCancelResult
        '检查数据库是否正在操作
        If mBase.mConnectionBusy Then
            Return OKCancelResult.createCancelResult("数据库正忙，请稍后再退出系统。")
        End If
        ' If a module throws, the rest of that group is not asked and the exception by itself does
        ' not refuse the close.
        Try
            '系统模块
            For Each itmExtend As ICommander In mBase.mySystemExtend.Values
                If itmExtend IsNot Nothing Then
                    Dim lResult As OKCancelResult = itmExtend.canClose()
                    If lResult.mResult <> EMOKCancel.OK Then
                        Return lResult.getSelf
                    End If
                    lResult = Nothing
                End If
            Next
        Catch ex As Exception

        End Try
        Try
            '外部模块
            For Each itmExtend As IPluginCommander In mBase.myOuterExtend.Values
                If itmExtend IsNot Nothing Then
                    Dim lResult As OKCancelResult = itmExtend.canClose()
                    If lResult.mResult <> EMOKCancel.OK Then
                        Return lResult.getSelf
                    End If
                    lResult = Nothing
                End If
            Next
        Catch ex As Exception

        End Try
        Try
            Dim lResult As OKCancelResult = mAddInManager.canClose()
            If lResult.mResult <> EMOKCancel.OK Then
                Return lResult.getSelf
            End If
            lResult = Nothing
        Catch ex As Exception

        End Try

        Return OKCancelResult.mOKResult
    End Function

    ''' <summary>
    ''' Returns False whenever the system configuration is not marked OK; otherwise it returns True
    ''' if any built-in or outer module asks for a password.
    ''' </summary>
    Friend Function needPassword() As Boolean
        If Not mBase.mGlobalProperty.mSystemConfigOK Then
            Return False
        End If

        For Each itmExtend As ICommander In mBase.mySystemExtend.Values
            If itmExtend IsNot Nothing Then
                If itmExtend.needPassword Then
                    Return True
                End If
            End If
        Next
        For Each itmExtend As ICommander In mBase.myOuterExtend.Values
            If itmExtend IsNot Nothing Then
                If itmExtend.needPassword Then
                    Return True
                End If
            End If
        Next
        Return False

    End Function

    ''' <summary>
    ''' Releases the parts in order: add-in manager, outer plugins, then built-in modules, user
    ''' logout, exception handlers and finally mBase, which the earlier steps still use.
    ''' </summary>
    Public Sub systemClose()
        mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Idle, "关闭窗体界面...")
        '关闭加载模块
        mAddInManager.Dispose()
        ' Pauses 100 ms between disposing the add-in manager and disposing the outer plugins.
        System.Threading.Thread.Sleep(100)
        For Each lModule As IPluginCommander In mBase.myOuterExtend.Values
            If lModule IsNot Nothing Then
                ' The halt flag is set before Dispose so the module sees it while it shuts down.
                lModule.mHalt = True
                lModule.Dispose()
            End If
        Next

        mBase.mAppLog.addSystemLog(EMLogType.Normal, ExtendModuleEnum.Main, "系统关闭")
        For Each lModule As ICommander In mBase.mySystemExtend.Values
            If lModule IsNot Nothing Then
                lModule.mHalt = True
                lModule.Dispose()
            End If
        Next

        mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Idle, "关闭扩展模块...")
        If mBase.mUserManager.isLogin Then
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Idle, "关闭当前用户...")
            mBase.mUserManager.Logout(True)
        End If

        ' Removed only after all modules are disposed, so exceptions raised during disposal still
        ' reach the global handlers.
        RemoveHandler AppDomain.CurrentDomain.UnhandledException, AddressOf MyGloablException.MyDomainUnhandledExceptionHandler
        RemoveHandler Application.ThreadException, AddressOf MyGloablException.MyApplicationUI_UnhandledException
        mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Idle, "系统关闭...")
        mBase.mHalt = True
        mBase.Dispose()

    End Sub

    ''' <summary>
    ''' Narrows the input, takes its UTF-16 bytes, XORs each byte with 33, rebuilds a string and
    ''' widens it. Empty input gives UBound -1 and an empty array, so the loop is skipped and an
    ''' empty string results.
    ''' </summary>
    Public Function simpleEncoder(ByVal sInput As String) As String
        Dim bUnicodeInput() As Byte = System.Text.Encoding.Unicode.GetBytes(StrConv(sInput, vbNarrow))
        Dim iUnicodeUB As Integer = UBound(bUnicodeInput)
        Dim bCode(iUnicodeUB) As Byte
        Dim iCnt As Integer
        For iCnt = 0 To iUnicodeUB
            bCode(iCnt) = bUnicodeInput(iCnt) Xor 33
        Next
        Return StrConv(System.Text.Encoding.Unicode.GetString(bCode), vbWide)
    End Function
End Module

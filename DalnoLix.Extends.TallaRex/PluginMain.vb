' Hosts a plug-in that sends tank data to a remote liquid-level service. It sends a real-time
' snapshot on a repeating timer and daily figures each time the tank farm raises its daily-balance
' event. The host calls initForm, which registers this object in MyHub.mMain and runs init. init
' finds the tank monitor module, loads MyProperty, and wires the timer, daily-balance and global
' restart handlers. run then creates the TankFarmAgent that does the exporting and starts the
' timer. Both export paths share one gate, and restart tears everything down through
' disposeForRestart before repeating init and run.
Imports DalnoLix.Base
Imports DalnoLix.TankMonitor
Imports Lorvinix.ShareModel
Imports System.Timers

Public Class PluginMain
    Implements IPluginCommander

    ''' <summary>
    ''' Loaded by init. The export gate reads mExporDisable from it, and the agent reads both export
    ''' addresses from it through MyHub.mMain.
    ''' </summary>
    Public mProperty As MyProperty
    ''' <summary>
    ''' Created only in run, so both export paths skip until run has executed. It is disposed and
    ''' replaced on every restart.
    ''' </summary>
    Public mTankFarmAgent As TankFarmAgent
    ''' <summary>
    ''' A System.Timers.Timer with no SynchronizingObject set, so once started its Elapsed handler
    ''' exportRealData fires repeatedly on a pool thread, every mRealIntervalMinute minutes.
    ''' </summary>
    Public mTimer As Timer
    Public mLock As New System.Threading.Mutex
    ''' <summary>
    ''' Set by suspend and cleared by comeback, and both export methods do nothing while it is True.
    ''' TankFarmAgent sets it around a rebind so that no export reads a tank list that is being
    ''' replaced.
    ''' </summary>
    Dim _suspend As Boolean = False
    Public mTankMonitor As TankMonitorMain

    Public Function comeback() As Boolean Implements IPluginCommander.comeback
        _suspend = False
        Return True
    End Function

    ''' <summary>
    ''' Undoes what init and run set up: it detaches the daily-balance handler, disposes the agent,
    ''' detaches and disposes the timer, detaches the restart handler and lets the form release
    ''' itself. Each step checks for Nothing first, so it also runs through after a failed or
    ''' partial init.
    ''' </summary>
    Public Sub disposeForRestart() Implements IPluginCommander.disposeForRestart
        If Me.mTankMonitor IsNot Nothing Then
            RemoveHandler mTankMonitor.mTankFarm.eDailyBalance, AddressOf onDailyBalance
        End If

        If mTankFarmAgent IsNot Nothing Then mTankFarmAgent.Dispose()

        If mTimer IsNot Nothing Then
            RemoveHandler mTimer.Elapsed, AddressOf exportRealData
            mTimer.Dispose()
        End If

        If MyHub.mBase.mGlobalEvent IsNot Nothing Then
            RemoveHandler MyHub.mBase.mGlobalEvent.eRestart, AddressOf handleTMRestart
        End If

        If Me.mPluginMainForm IsNot Nothing Then
            Me.mPluginMainForm.disposeMe()
        End If

        mTimer = Nothing
        mTankMonitor = Nothing
    End Sub

    ''' <summary>
    ''' The order matters. disposeForRestart runs first so the old timer and handlers are gone,
    ''' _initOK is cleared so mInitOK reads False during the rebuild, and run is called only when
    ''' init succeeds. For example, if no tank monitor module is registered, the plug-in stays
    ''' stopped.
    ''' </summary>
    Public Sub restart() Implements IPluginCommander.restart
        Me.disposeForRestart()
        _initOK = False
        If Me.init().mResult = EMHandleResult.handleOK Then
            Me.run()
        End If
    End Sub

    ''' <summary>
    ''' Acts only on events for the TankMonitor or SoftTankMonitor modules. Suspend and resume only
    ''' toggle the export gate, while restart rebuilds the whole plug-in.
    ''' </summary>
    Private Sub handleTMRestart(sender As Object, e As GlobalEventArgs)
        If e.mExtendModule = DalnoLixRv.ExtendModuleEnum.TankMonitor OrElse e.mExtendModule = DalnoLixRv.ExtendModuleEnum.SoftTankMonitor Then
            If e.mEvent = DalnoLixRv.EMRestart.suspend Then
                suspend()
            ElseIf e.mEvent = DalnoLixRv.EMRestart.resume Then
                comeback()
            ElseIf e.mEvent = DalnoLixRv.EMRestart.restart Then
                restart()
            End If
        End If
    End Sub

    Public Function suspend() As Boolean Implements IPluginCommander.suspend
        _suspend = True
    End Function

    Public Sub clearHistory(pTime As Date) Implements IPluginCommander.clearHistory

    End Sub

    Public Function closingCancel() As Boolean Implements IPluginCommander.closingCancel
        Return False
    End Function

    Public Function getExtendName() As String Implements IPluginCommander.getExtendName
        Return "示例插件"
    End Function

    Public Function needPassword() As Boolean Implements IPluginCommander.needPassword
        Return False
    End Function

    Public Property mHalt As Boolean Implements IPluginCommander.mHalt

    Private disposedValue As Boolean
    ''' <summary>
    ''' disposedValue turns repeated calls into no-ops. Managed teardown happens only when disposing
    ''' is True, but MyHub.disposeMe and dropping the form reference happen on the first call either
    ''' way.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                Me.disposeForRestart()
            End If
            MyHub.disposeMe()
            mPluginMainForm = Nothing
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Public ReadOnly Property mInitOK As Boolean Implements IPluginCommander.mInitOK
        Get
            Return _initOK
        End Get
    End Property

    Dim _initOK As Boolean
    ''' <summary>
    ''' Returns handleFail with a message in mValue when neither tank monitor module is registered.
    ''' The timer is created here but is not started until run.
    ''' </summary>
    Public Function init() As HandleResult(Of String) Implements IPluginCommander.init
        Dim lResult = New HandleResult(Of String)(EMHandleResult.handleFail)

        ' TankMonitor takes precedence when both modules are registered.
        If MyHub.mBase.mySystemExtend.ContainsKey(DalnoLixRv.ExtendModuleEnum.TankMonitor) Then
            mTankMonitor = MyHub.mBase.mySystemExtend(DalnoLixRv.ExtendModuleEnum.TankMonitor)
        ElseIf MyHub.mBase.mySystemExtend.ContainsKey(DalnoLixRv.ExtendModuleEnum.SoftTankMonitor) Then
            mTankMonitor = MyHub.mBase.mySystemExtend(DalnoLixRv.ExtendModuleEnum.SoftTankMonitor)
        Else
            lResult.mValue = "罐监控模块不在运行，本模块无法运行"
            Return lResult
        End If
        mProperty = New MyProperty
        mProperty.init()
        mTimer = New Timer()
        ' Converts minutes to milliseconds: an mRealIntervalMinute of 5 gives 1000 * 60 * 5 =
        ' 300000 ms. System.Timers.Timer throws on an interval of zero or less, so the setting
        ' must be positive.
        mTimer.Interval = 1000 * 60 * mProperty.mRealIntervalMinute
        AddHandler mTimer.Elapsed, AddressOf exportRealData
        AddHandler mTankMonitor.mTankFarm.eDailyBalance, AddressOf onDailyBalance
        If MyHub.mBase.mGlobalEvent IsNot Nothing Then
            AddHandler MyHub.mBase.mGlobalEvent.eRestart, AddressOf handleTMRestart
        End If
        _initOK = True
        lResult.mResult = EMHandleResult.handleOK
        Return lResult
    End Function

    ''' <summary>
    ''' Must follow a successful init, because it starts the mTimer created there. The timer starts
    ''' only when the host reports a valid system configuration; otherwise only the daily-balance
    ''' path exports.
    ''' </summary>
    Public Function run() As HandleResult(Of String) Implements IPluginCommander.run
        Dim lResult = New HandleResult(Of String)(EMHandleResult.handleFail)

        mTankFarmAgent = New TankFarmAgent
        mTankFarmAgent.init()
        Me.mPluginMainForm.run()
        If MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
            mTimer.Start()
        End If
        lResult.mResult = EMHandleResult.handleOK
        Return lResult
    End Function

    Public mPluginMainForm As FrmMenu
    ''' <summary>
    ''' MyHub.mMain is assigned before init so that TankFarmAgent and the export gate, which reach
    ''' this object through MyHub.mMain, can find it.
    ''' </summary>
    Public Function initForm(pMDI As IMDIForm) As HandleResult(Of String) Implements IPluginCommander.initForm
        MyHub.mMain = Me
        mPluginMainForm = New FrmMenu
        mPluginMainForm.mergeMDI(pMDI)
        If MyHub.mBase.mGlobalEvent IsNot Nothing Then
        End If
        Return Me.init()
    End Function

    Private Sub exportRealData(sender As Object, e As EventArgs)
        ' The export is skipped until run has created the agent, while the host is halted, while
        ' the plug-in is suspended, or while export is disabled. Every outcome, including
        ' exceptions, becomes one log message, so no exception leaves the handler.
        If mTankFarmAgent IsNot Nothing AndAlso Not _suspend AndAlso MyHub.mBase.mHalt = False AndAlso MyHub.mMain.mProperty.mExporDisable = False Then
            Try
                Dim lResult = Me.mTankFarmAgent.exportRealData
                If lResult.mResult <> EMHandleResult.handleOK Then
                    showExportInfo("输出实时数据到华远液位平台失败:" & lResult.mValue, EnumMessageStatus.error)
                Else
                    showExportInfo("输出实时数据到华远液位平台:" & lResult.mValue, EnumMessageStatus.right)
                End If
            Catch ex As System.ServiceModel.EndpointNotFoundException
                showExportInfo("输出实时数据到华远液位平台失败:无法连接服务器", EnumMessageStatus.error)
            Catch ex As Exception
                showExportInfo("输出实时数据到华远液位平台失败:" & ex.Message, EnumMessageStatus.error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Uses the same gate and reporting as exportRealData but sends daily figures. When reached
    ''' through onDailyBalance, it runs synchronously on whichever thread raised the event.
    ''' </summary>
    Public Sub exportDailyData()
        If mTankFarmAgent IsNot Nothing AndAlso Not _suspend AndAlso MyHub.mBase.mHalt = False AndAlso MyHub.mMain.mProperty.mExporDisable = False Then
            Try
                Dim lResult = Me.mTankFarmAgent.exportDailyData
                If lResult.mResult <> EMHandleResult.handleOK Then
                    showExportInfo("输出日结数据到华远液位平台失败:" & lResult.mValue, EnumMessageStatus.error)
                Else
                    showExportInfo("输出日结数据到华远液位平台:" & lResult.mValue, EnumMessageStatus.right)
                End If
            Catch ex As System.ServiceModel.EndpointNotFoundException
                showExportInfo("输出日结数据到华远液位平台失败:无法连接服务器", EnumMessageStatus.error)
            Catch ex As Exception
                showExportInfo("输出日结数据到华远液位平台失败:" & ex.Message, EnumMessageStatus.error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The outcome of an export goes to the message center and to the status field of the tab.
    ''' </summary>
    Private Sub showExportInfo(pInfo As String, pStatus As EnumMessageStatus)
        MyHub.mBase.mMessageCenter.addMessage(pInfo, pStatus)
        Me.mPluginMainForm.setStatusInfo(pInfo)
    End Sub

    ''' <summary>
    ''' Each daily balance of the tank farm triggers one daily export. The event data is ignored,
    ''' because the figures come from the agent's tank list.
    ''' </summary>
    Private Sub onDailyBalance(sender As Object, e As OneTEventArgs(Of ETDailyBalance))
        Me.exportDailyData()
    End Sub
End Class

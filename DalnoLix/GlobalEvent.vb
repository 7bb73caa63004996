' Acts as a central event hub. Modules call its raise methods, which wrap the arguments in the
' matching EventArgs class and raise the event synchronously on the calling thread. Some events
' have second names, custom events or wrapper methods, that reach the same handlers. Restart
' requests run through eGlobalEvent and are skipped until the global setting mSystemConfigOK is
' True. The busy status can also open a FrmSystemBusy window, which reads its message from a
' shared field that raiseBusyInfo sets first.
Imports System.Threading
Imports System.Windows.Forms.Application
Imports Lorvinix.Remoting
Public Class GlobalEvent
#Region "多页面窗体"
    Public Event eAppLoadEnd As EventHandler(Of EventArgs)
    ''' <summary>
    ''' Checks the event's hidden backing delegate (VB names it by appending Event), so no argument
    ''' object is built when no handler is attached. The other guarded raise methods work the same
    ''' way.
    ''' </summary>
    Public Sub raiseEventAppLoadEnd(ByVal pSender As Object)
        If eAppLoadEndEvent IsNot Nothing Then
            RaiseEvent eAppLoadEnd(pSender, EventArgs.Empty)
        End If
    End Sub
    ''' <summary>The main program's name for raiseEventAppLoadEnd.</summary>
    Public Sub raiseEventAppLoadCompleted(ByVal pSender As Object)
        raiseEventAppLoadEnd(pSender)
    End Sub
#End Region
#Region "用户权限"
    Public Event eUserRightChange As EventHandler
    Public Sub raiseEventUserRightChange()
        If eUserRightChangeEvent IsNot Nothing Then
            RaiseEvent eUserRightChange(Me, EventArgs.Empty)
        End If
    End Sub
    ''' <summary>The main program's name for eUserRightChange: handlers added here are added there.</summary>
    Public Custom Event eUserRightChanging As EventHandler
        AddHandler(value As EventHandler)
            AddHandler eUserRightChange, value
        End AddHandler
        RemoveHandler(value As EventHandler)
            RemoveHandler eUserRightChange, value
        End RemoveHandler
        RaiseEvent(sender As Object, e As EventArgs)
            ' Raising through this alias raises eUserRightChange with the sender and arguments
            ' given, not with Me.
            RaiseEvent eUserRightChange(sender, e)
        End RaiseEvent
    End Event
    Public Sub raiseEventUserRightChanging()
        raiseEventUserRightChange()
    End Sub
    ''' <summary>Raised after the user manager has applied a change of rights.</summary>
    Public Event eUserRightChanged As EventHandler
    Public Sub raiseEventUserRightChanged()
        RaiseEvent eUserRightChanged(Me, EventArgs.Empty)
    End Sub
#End Region
#Region "常用业务定义的事件"
#Region "全局状态"
    Public Event globalStatusChange As GlobalStatusChangeEventHandler
    Public Sub raiseGlobalStatusEvent(ByVal sender As Object, ByVal pEvent As GlobalStatuChangedEmum, ByVal theValue As Object)
        RaiseEvent globalStatusChange(sender, New GlobalStatusChangedEventArgs(pEvent, theValue))
    End Sub
#End Region
#Region "系统消息框"
    Public Event globalMessageShow As GlobalMessageShowEventHandler
    Public Sub raiseGlobalMessageEvent(ByVal pShowType As EnumGlobalMessageShowType, ByVal pValue As String, ByVal pStatus As EnumMessageStatus)
        RaiseEvent globalMessageShow(Me, New GlobalMessageEventArgs(pShowType, pValue, pStatus))
    End Sub
#End Region
#End Region
#Region "定时器"
    '系统级别定时器
    Public Event eGlobalTimer As GlobalTimerEventHandler
    Public Sub raiseGlobalTimer(ByVal sender As Object, ByVal pModule As ExtendModuleEnum, ByVal pValue As DSTimer.Config_TimerRow)
        ' Copies the timer type, GID, object GID and custom data out of the row into a new
        ' TimerEventArgs, so pValue must not be Nothing.
        RaiseEvent eGlobalTimer(sender, New TimerEventArgs(pModule, pValue.fTimerType, pValue.fGID, pValue.fObjGID, pValue.fCustomData))
    End Sub
#End Region
#Region "通讯"
    Public Event eCommIO As CommIOEventHandler
    Public Sub raiseCommMessageEvent(ByVal pCommMessageClass As EMCommMessageClass, ByVal pValue As Byte(), ByVal pComm As Object, ByVal pUserData As String)
        RaiseEvent eCommIO(Me, New CommIOEventArgs(pCommMessageClass, pValue, pComm, pUserData))
    End Sub

    '连接状态
    Public Event eCommConnectChanged As EventHandler(Of CommConnectChangedArgs)
    Public Sub raiseCommConnectChanged(ByVal sender As Object, ByVal pGID As Guid, ByVal pConnected As Boolean)
        If eCommConnectChangedEvent IsNot Nothing Then
            RaiseEvent eCommConnectChanged(sender, New CommConnectChangedArgs(pGID, pConnected))
        End If
    End Sub
    ''' <summary>
    ''' As above, with the channel (EMCommChannelType of the share module: main, backup, virtual) that
    ''' connected or disconnected.
    ''' </summary>
    Public Sub raiseCommConnectChanged(ByVal sender As Object, ByVal pGID As Guid, ByVal pConnected As Boolean, ByVal pCommChannel As Integer)
        If eCommConnectChangedEvent IsNot Nothing Then
            ' The object initializer runs after the constructor and replaces mCommChannel's
            ' default of 1 with pCommChannel.
            RaiseEvent eCommConnectChanged(sender, New CommConnectChangedArgs(pGID, pConnected) With {.mCommChannel = pCommChannel})
        End If
    End Sub

#End Region
#Region "系统"
    ''' <summary>
    ''' 强制重启事件
    ''' </summary>
    ''' <remarks></remarks>
    Public Event eGlobalEvent As GlobalEventHandler
    ''' <summary>The modules' name for eGlobalEvent (the restart steps): handlers added here are added there.</summary>
    Public Custom Event eRestart As GlobalEventHandler
        AddHandler(value As GlobalEventHandler)
            AddHandler eGlobalEvent, value
        End AddHandler
        RemoveHandler(value As GlobalEventHandler)
            RemoveHandler eGlobalEvent, value
        End RemoveHandler
        RaiseEvent(sender As Object, e As GlobalEventArgs)
            RaiseEvent eGlobalEvent(sender, e)
        End RaiseEvent
    End Event
    Public Sub raiseRunModeChanged()
        RaiseEvent eRunModeChanged()
    End Sub
    Public Event eRunModeChanged As RunModeChangedEventHandler
    ''' <summary>Asks the main window to close at once, without the exit checks.</summary>
    Public Event eForceCloseApp As EventHandler
    ''' <summary>Raised by the main program before it stops the modules, and after it has stopped them.</summary>
    Public Event eSystemClosing As EventHandler
    Public Sub raiseSystemClosing(ByVal pSender As Object)
        RaiseEvent eSystemClosing(pSender, EventArgs.Empty)
    End Sub
    Public Event eSystemClosed As EventHandler
    Public Sub raiseSystemClosed(ByVal pSender As Object)
        RaiseEvent eSystemClosed(pSender, EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' Does nothing until the system is configured. A non-empty pInfo is first shown in a blocking
    ''' message box. Handlers then get beforeRestart, needRestart and restartEnd, in that order.
    ''' restartEnd is raised in Finally, so it still arrives when a handler of the first two throws,
    ''' and the exception then propagates to the caller.
    ''' </summary>
    Public Sub raiseModuleRestartEvent(ByVal pModule As ExtendModuleEnum, ByVal pInfo As String)
        If MyHub.mBase.mGlobalProperty.mSystemConfigOK = False Then
            Return
        End If
        If String.IsNullOrEmpty(pInfo) = False Then
            MsgBox(pInfo, , MyHub.mBase.appTitle)
        End If
        Try
            Dim e1 As New GlobalEventArgs(GlobalEventEnum.beforeRestart)
            e1.mExtendModule = pModule
            e1.mInfo = ""
            e1.mUserData = 0
            RaiseEvent eGlobalEvent(Me, e1)

            Dim e2 As New GlobalEventArgs(GlobalEventEnum.needRestart)
            e2.mExtendModule = pModule
            e2.mInfo = pInfo
            ' mUserData takes the module's numeric value, so needRestart handlers can read the
            ' module from either field.
            e2.mUserData = pModule
            RaiseEvent eGlobalEvent(Me, e2)
        Finally
            Dim e1 As New GlobalEventArgs(GlobalEventEnum.restartEnd)
            e1.mExtendModule = pModule
            e1.mInfo = ""
            e1.mUserData = 0
            RaiseEvent eGlobalEvent(Me, e1)
        End Try

    End Sub

    ''' <summary>
    ''' 重启通讯时提醒用户
    ''' </summary>
    ''' <param name="pInfo"></param>
    ''' <remarks></remarks>
    Public Sub raiseRestartQuestion(ByVal pModule As ExtendModuleEnum, ByVal pInfo As String)
        If MyHub.mBase.mGlobalProperty.mSystemConfigOK = False Then
            Return
        End If
        If String.IsNullOrEmpty(pInfo) Then
            pInfo = "要应用新的设置,是否重启通讯?"
        End If
        If MsgBox(pInfo, MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then Return

        '向所有模块发出询问重启消息
        Dim e1 As New GlobalEventArgs(GlobalEventEnum.needRestart)
        e1.mExtendModule = pModule
        e1.mInfo = pInfo
        e1.mUserData = pModule
        RaiseEvent eGlobalEvent(Me, e1)
    End Sub

    <Obsolete("淘汰中，请使用具体事件")>
    Public Sub raiseGlobalEvent(ByVal pModule As ExtendModuleEnum, ByVal pEvent As GlobalEventEnum)
        Dim e1 As New GlobalEventArgs(pEvent)
        e1.mExtendModule = pModule
        e1.mInfo = ""
        e1.mUserData = 0
        RaiseEvent eGlobalEvent(Me, e1)
    End Sub
#End Region
#Region "系统繁忙/取消"
    Public Event eBusyStatus As BusyStatusEventHandler
    Public mLastBusyStatus As BusyStatusEnum
    Public Sub raiseBusyInfo(ByVal pBusyStatus As BusyStatusEnum, ByVal pInfo As String)
        ' Always goes through the three-argument form with common status. It then pumps pending
        ' window messages so the UI can repaint before the caller continues, except for
        ' systemEnterProgress.
        raiseBusyInfo(pBusyStatus, pInfo, EnumMessageStatus.common)
        If pBusyStatus <> BusyStatusEnum.systemEnterProgress Then
            DoEvents()
        End If
    End Sub
    ''' <summary>
    ''' The main program names the sender too; the busy event carries none.
    ''' </summary>
    Public Sub raiseBusyInfo(ByVal pSender As Object, ByVal pBusyStatus As BusyStatusEnum, ByVal pInfo As String)
        raiseBusyInfo(pBusyStatus, pInfo)
    End Sub
    Public Sub raiseBusyInfo(ByVal pBusyStatus As BusyStatusEnum, ByVal pInfo As String, ByVal pInfoStatus As EnumMessageStatus)
        ' Records the status for every call, including ones that open no window.
        mLastBusyStatus = pBusyStatus
        Dim lProgress As Thread
        If pBusyStatus = BusyStatusEnum.systemBusyBegin OrElse pBusyStatus = BusyStatusEnum.systemExitBegin Then
            lProgress = New Thread(AddressOf showProgress)
            ' Set before the window is shown, because showProgress reads the shared message when
            ' it builds the form.
            _globalProgressMessage = pInfo
            If sIsMono Then
                ' Mono's X11 driver runs no second UI thread safely (it deadlocks or corrupts its heap):
                ' there the busy form is shown, modeless, on the program's UI thread.
                Dim lUI As Form = OpenForms.Cast(Of Form).FirstOrDefault
                ' If no form is open, or the current thread owns the first open form, showProgress
                ' runs right here. Otherwise it is posted to that form's thread and may run after
                ' eBusyStatus has already been raised.
                If lUI IsNot Nothing AndAlso lUI.InvokeRequired Then lUI.BeginInvoke(New MethodInvoker(AddressOf showProgress)) Else showProgress()
            Else
                ' The new thread's ShowDialog runs its own message loop, so the caller continues
                ' while the window stays open.
                lProgress.Start()
            End If
        End If
        ' Raised for every status, synchronously, on the caller's thread. The argument carries no
        ' sender.
        RaiseEvent eBusyStatus(New BusyEventArgs(pBusyStatus, pInfo, pInfoStatus))
    End Sub
    ''' <summary>
    ''' For callers that name the status with the contracts' message status (same values).
    ''' </summary>
    Public Sub raiseBusyInfo(ByVal pBusyStatus As BusyStatusEnum, ByVal pInfo As String, ByVal pInfoStatus As DalnoLix.Contracts.Base.EMMessageStatus)
        raiseBusyInfo(pBusyStatus, pInfo, CType(pInfoStatus, EnumMessageStatus))
    End Sub
#End Region
#Region "数据库"
    Public Event eDataChanged As EventHandler(Of OneTEventArgs(Of Type))
    Public Sub raiseEventDataChanged(ByVal sender As Object, ByVal pType As Type)
        If eDataChangedEvent IsNot Nothing Then
            RaiseEvent eDataChanged(sender, New OneTEventArgs(Of Type)(pType))
        End If
    End Sub
#End Region
#Region "localCommFomr"
    ''' <summary>
    ''' Shared by all instances, so two busy calls close together can both show the later message.
    ''' </summary>
    Private Shared _globalProgressMessage As String
    Private Shared ReadOnly sIsMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
    Private _systemBusyForm As FrmSystemBusy
    ''' <summary>
    ''' Each call builds its own form, stores it in _systemBusyForm in place of any earlier one, and
    ''' passes it disposeSystemBusyForm as its callback. Under Mono, Show returns at once. Elsewhere
    ''' ShowDialog blocks this thread until the form closes.
    ''' </summary>
    Private Sub showProgress()
        If TypeOf (_systemBusyForm) Is FrmSystemBusy Then
            _systemBusyForm = Nothing
        End If
        ' The thread shows its own form: another busy thread's form may clear the field meanwhile.
        Dim lForm As New FrmSystemBusy
        _systemBusyForm = lForm
        lForm.showInitMessage(AddressOf disposeSystemBusyForm, _globalProgressMessage)
        If sIsMono Then lForm.Show() Else lForm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Only clears the reference to the most recent busy form.
    ''' </summary>
    Private Sub disposeSystemBusyForm(ByVal sender As Object, ByVal e As EventArgs)
        If TypeOf (_systemBusyForm) Is FrmSystemBusy Then
            _systemBusyForm = Nothing
        End If
    End Sub
#End Region
#Region "从Mana.remoting迁移"
    Public Event eTMRemotingStatusChange As TMRemotingStatusChange
    Public Sub raiseTMRemotingStatusChangeEvent(ByVal pSender As Object, ByVal pStatus As EnumRemotingStatus, ByVal pInfo As String)
        ' Wraps the status and its text in a RemotingStatusChangeEventArgs, and raises it with the
        ' sender the caller names.
        RaiseEvent eTMRemotingStatusChange(pSender, New RemotingStatusChangeEventArgs(pStatus, pInfo))
    End Sub

#End Region
End Class

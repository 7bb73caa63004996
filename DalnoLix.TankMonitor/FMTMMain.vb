' Serves as a tank-monitoring module's main form, whose ribbon containers, status bar and docked
' panels are grafted into a host MDI window, and drives the shared tank view, alerts and
' configuration held under MyHub. The host is expected to call mergeMDI and init. init fills the
' tank group, run-status and product selectors, starts the status timer and attaches the event
' handlers. The Disposed handler detaches those handlers again and takes the merged pieces back
' out of the host. Menu, command and context-menu handlers gate each action on login, server role,
' finished configuration, user rights or the configuration password before opening a dialog or
' calling the tank view. Filter selections write into the tank view's shared filter and then
' rebuild the tank combo from it.
Imports DalnoLix.TankMonitor.Base
Imports System.Windows.Forms
Imports System.Drawing
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Entity
Imports DalnoLix.HostView
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy.DBArmor

Partial Public Class FMTMMain
    Inherits DevComponents.DotNetBar.OfficeForm
    ''' <summary>
    ''' Keeps the exact GlobalEvent instance that handlers were attached to, so breakEvent detaches
    ''' from that same object; breakEvent clears it to Nothing afterwards.
    ''' </summary>
    Private _GlobalEvent As GlobalEvent
    ''' <summary>
    ''' Held for the same reason as _GlobalEvent: breakEvent removes the message handler from this
    ''' reference rather than re-reading MyHub.
    ''' </summary>
    Private _MyEvent As MyEvent
    Private _index As Integer
    ''' <summary>
    ''' Fills the tank group and tank run-status combo boxes for this form.
    ''' </summary>
    Private _LoadProxy As TMLoadProxy = New TMLoadProxy
    ''' <summary>
    ''' Host window received in mergeMDI; it stays Nothing until then. hideAlert and showAlert
    ''' dereference it without a check, and removeMerge skips all work while it is Nothing.
    ''' </summary>
    Private _MDI As DalnoLix.Contracts.Main.IMDIForm
    ''' <summary>
    ''' Becomes True after the product submenu has been built once. Later openings only re-check and
    ''' re-tag the existing items, so the list of product names is read one time per form instance.
    ''' </summary>
    Private _loadProduct As Boolean = False

    ''' <summary>
    ''' Subscribes to the static manual-change events of the tank group and product data, so both
    ''' selectors reload when those tables change. It also routes both the global and the module
    ''' property-change events into checkControl. It is called from the end of init, after the first
    ''' load of the selectors.
    ''' </summary>
    Private Sub bindEvent()
        AddHandler DbArmorBase(Of DalnoLix.Entity.TankGroupEntity).eManualDataChanged, AddressOf loadTankGroup
        AddHandler DbArmorBase(Of DalnoLix.Entity.ProductEntity).eManualDataChanged, AddressOf loadProductList
        Me._GlobalEvent = MyHub.mBase.mGlobalEvent
        AddHandler Me._GlobalEvent.eUserRightChange, AddressOf _GlobalEvent_UserRightChange
        AddHandler Me._GlobalEvent.globalStatusChange, AddressOf _GlobalEvent_globalStatusChange
        AddHandler Me._GlobalEvent.eTMRemotingStatusChange, AddressOf _GlobalEvent_eRemotingStatusChange
        AddHandler Me._GlobalEvent.eAppLoadEnd, AddressOf _GlobalEvent_eAppLoadEnd
        ' Global property changes and module property changes share the same handler, so a change
        ' in either one re-applies all control enabling.
        AddHandler MyHub.mBase.mGlobalProperty.eGlobalPropertyChanged, AddressOf checkControl

        Me._MyEvent = MyHub.mModuleMain.mEvent
        AddHandler Me._MyEvent.eTMMessage, AddressOf mEvent_eTMMessage
        AddHandler MyHub.mModuleMain.mProperty.ePropertyChanged, AddressOf checkControl
    End Sub

    ''' <summary>
    ''' Mirrors bindEvent. The two DbArmorBase events are shared (static), so a handler left
    ''' attached would keep this form reachable and would go on delivering reloads to a disposed
    ''' form.
    ''' </summary>
    Private Sub breakEvent()
        RemoveHandler DbArmorBase(Of DalnoLix.Entity.TankGroupEntity).eManualDataChanged, AddressOf loadTankGroup
        RemoveHandler DbArmorBase(Of DalnoLix.Entity.ProductEntity).eManualDataChanged, AddressOf loadProductList
        ' These objects may already be gone during shutdown; removing a handler from a Nothing
        ' event source would throw.
        If MyHub.mBase.mGlobalProperty IsNot Nothing Then
            RemoveHandler MyHub.mBase.mGlobalProperty.eGlobalPropertyChanged, AddressOf checkControl
        End If
        If MyHub.mModuleMain.mProperty IsNot Nothing Then
            RemoveHandler MyHub.mModuleMain.mProperty.ePropertyChanged, AddressOf checkControl
        End If

        If Me._GlobalEvent IsNot Nothing Then
            RemoveHandler Me._GlobalEvent.globalStatusChange, AddressOf _GlobalEvent_globalStatusChange
            RemoveHandler Me._GlobalEvent.eTMRemotingStatusChange, AddressOf _GlobalEvent_eRemotingStatusChange
            RemoveHandler Me._GlobalEvent.eUserRightChange, AddressOf _GlobalEvent_UserRightChange
            RemoveHandler Me._GlobalEvent.eAppLoadEnd, AddressOf _GlobalEvent_eAppLoadEnd
        End If
        If Me._MyEvent IsNot Nothing Then
            RemoveHandler Me._MyEvent.eTMMessage, AddressOf mEvent_eTMMessage
        End If
        Me._GlobalEvent = Nothing
    End Sub

    ''' <summary>
    ''' Call this once per form instance. Each call attaches another full set of handlers through
    ''' bindEvent, and a second set would make every event fire twice. The selectors are filled
    ''' directly before the handlers are attached, and the method always returns the success result.
    ''' </summary>
    Public Function init() As SuccessFailResult
        Me.loadTankGroup(Me, Nothing)
        Me._LoadProxy.loadTankRunStatus(Me.xTankStatus.ComboBoxEx, True)
        Me.loadProductList(Me, Nothing)
        Me.showModuleLicense()
        Me.showTMRemotingStatus()
        Me.xStatusCheckTimer.Enabled = True
        Me.bindEvent()
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' Does nothing for a disposed or hidden form. Calls from a non-UI thread are re-posted with
    ''' BeginInvoke, which queues the call to the form's thread and does not wait for it.
    ''' </summary>
    Private Sub _GlobalEvent_eAppLoadEnd(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.IsDisposed Then
            Return
        End If
        If Me.Visible = False Then
            Return
        End If
        If Me.InvokeRequired Then
            Dim x As EventHandler = AddressOf _GlobalEvent_eAppLoadEnd
            Me.BeginInvoke(x, New Object() {sender, e})
        Else

        End If
    End Sub

    ''' <summary>
    ''' The label shows the licence value that the base looks up with this module's extend key.
    ''' </summary>
    Protected Sub showModuleLicense()
        Me.xLabMaxTank.Text = MyHub.mBase.getModuleValue(MyHub.mModuleMain.getExtendKey(), True)
    End Sub

    ''' <summary>
    ''' Polls the hot-backup status on every tick, in addition to the event-driven refresh. A status
    ''' change that raises no event therefore still shows up within one timer interval.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles xStatusCheckTimer.Tick
        If Me.DesignMode Then
            Return
        End If
        Me.showTMRemotingStatus()
    End Sub

    ''' <summary>
    ''' Tag holds a format string with a {0} slot, and exactly one of four status words is placed
    ''' into it. No remoting object, an inactive one, an active client and an active host each give
    ''' a different word. For example, an active remoting object with mIsClient True yields the Tag
    ''' format filled with the client word.
    ''' </summary>
    Private Sub showTMRemotingStatus()
        If MyHub.mModuleMain.mRemoting Is Nothing Then
            Me.xHotBackStatus.Text = String.Format(Me.xHotBackStatus.Tag, "未启用")
        Else
            If MyHub.mModuleMain.mRemoting.mIsActive = False Then
                Me.xHotBackStatus.Text = String.Format(Me.xHotBackStatus.Tag, "未活动")

            Else
                If MyHub.mModuleMain.mRemoting.mIsClient = True Then
                    Me.xHotBackStatus.Text = String.Format(Me.xHotBackStatus.Tag, "客户端")
                Else
                    Me.xHotBackStatus.Text = String.Format(Me.xHotBackStatus.Tag, "主机端")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only showMsg messages change the status label, and every other message type is ignored. A
    ''' dedicated delegate is used for marshalling because TMMessageArgs does not fit the plain
    ''' EventHandler signature.
    ''' </summary>
    Private Sub mEvent_eTMMessage(ByVal sender As Object, ByVal e As TMMessageArgs)
        If Me.IsDisposed Then
            Return
        End If
        If Me.InvokeRequired Then
            Dim x As DGMyEvent_eTMMessage = AddressOf mEvent_eTMMessage
            Me.BeginInvoke(x, New Object() {sender, e})
        Else
            If e.mMessageType = EnumTankMonitor.EnumTMMessage.showMsg Then

                Me.xTMLableStatus.Text = String.Format(Me.xTMLableStatus.Tag, e.mInfo)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Delegate signature for marshalling handlers that take MMSMessageArgs.
    ''' </summary>
    Private Delegate Sub DGEvent_eIOInfo(ByVal sender As Object, ByVal e As MMSMessageArgs)
    ''' <summary>
    ''' Used by mEvent_eTMMessage to re-post itself onto the UI thread.
    ''' </summary>
    Private Delegate Sub DGMyEvent_eTMMessage(ByVal sender As Object, ByVal e As TMMessageArgs)
#Region "加载相关信息"

    ''' <summary>
    ''' Skips the reload when the form is disposed or the base has halted. The data-change event can
    ''' come from any thread, so the call is re-posted to this form's thread before the combo is
    ''' touched.
    ''' </summary>
    Private Sub loadTankGroup(ByVal sender As Object, ByVal e As Lorvinix.DBProxy.DBArmor.DADataManualChangedEventArgs)
        If Me.IsDisposed Then
            Return
        End If
        If MyHub.mBase.mHalt Then
            Return
        End If
        If Me.InvokeRequired Then
            Dim y As EventHandler(Of Lorvinix.DBProxy.DBArmor.DADataManualChangedEventArgs) = AddressOf loadTankGroup
            Me.BeginInvoke(y, New Object() {sender, e})
        Else
            Me._LoadProxy.loadTankGroup(Me.xCmbTankGroup.ComboBoxEx, True)
        End If
    End Sub

    ''' <summary>
    ''' The tree is hidden while it is rebound because xProduct_SelectedIndexChanged returns early
    ''' for an invisible tree. This keeps the intermediate selections of the rebuild from rewriting
    ''' the product filter and rebinding the tank list.
    ''' </summary>
    Private Sub loadProductList(ByVal sender As Object, ByVal e As Lorvinix.DBProxy.DBArmor.DADataManualChangedEventArgs)
        Me.xProduct.Visible = False
        MyHub.mModuleMain.mProductManager.bindComboxTree(Me.xProduct, True)
        Me.xProduct.Visible = True
    End Sub

    ''' <summary>
    ''' Runs on disposal outside the designer. It first detaches every subscription, then removes
    ''' this form's containers and dock panels from the host.
    ''' </summary>
    Private Sub FMTMMain_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        If Me.DesignMode Then
            Return
        End If
        Me.breakEvent()
        Me.removeMerge()
    End Sub

    ''' <summary>
    ''' Pumps pending window messages once at load time.
    ''' </summary>
    Private Sub FMMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.DesignMode Then
            Return
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Delegate used to re-post _GlobalEvent_eRemotingStatusChange onto the host form's thread.
    ''' </summary>
    Private Delegate Sub _GlobalEvent_eRemotingStatusChangeCaller(ByVal sender As Object, ByVal e As RemotingStatusChangeEventArgs)
    ''' <summary>
    ''' Marshals through the host main form rather than through this form, then refreshes the
    ''' hot-backup status text.
    ''' </summary>
    Private Sub _GlobalEvent_eRemotingStatusChange(ByVal sender As Object, ByVal e As RemotingStatusChangeEventArgs)
        If MyHub.globalMainFormAdapter.getForm.InvokeRequired Then
            Dim x As _GlobalEvent_eRemotingStatusChangeCaller = AddressOf _GlobalEvent_eRemotingStatusChange
            MyHub.globalMainFormAdapter.getForm.BeginInvoke(x, New Object() {sender, e})
        Else
            Me.showTMRemotingStatus()
        End If
    End Sub
    ''' <summary>
    ''' Ignores notifications that this form raised itself and anonymous ones with a Nothing sender.
    ''' Any other status change re-runs checkControl. Only a globalProperty change also refreshes
    ''' the licence label first.
    ''' </summary>
    Private Sub _GlobalEvent_globalStatusChange(ByVal sender As Object, ByVal e As GlobalStatusChangedEventArgs)
        If sender IsNot Nothing Then
            If sender.Equals(Me) Then
                '发件人为本身
            Else
                If MyHub.globalMainFormAdapter.getForm.InvokeRequired Then
                    Dim x As GlobalStatusChangeEventHandler = AddressOf _GlobalEvent_globalStatusChange
                    MyHub.globalMainFormAdapter.getForm.BeginInvoke(x, New Object() {sender, e})
                Else
                    If e.mGlobalStatus = GlobalStatuChangedEmum.globalProperty Then
                        Me.showModuleLicense()
                    End If
                    Me.checkControl(sender, e)
                End If
            End If
        Else
            '不处理匿名信息
        End If
    End Sub

    Private Sub FrmTankMonitorMainFace_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Me.DesignMode Then
            Return
        End If
    End Sub

    ''' <summary>
    ''' Not wired with Handles; it expects a protocol menu button whose Name is a GUID string. New
    ''' Guid throws for a Name that is not in GUID format. The user is asked about switching back to
    ''' the main serial port only when the protocol is found and is currently running on its backup
    ''' port.
    ''' </summary>
    Private Sub xProtocol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If sender Is Nothing Then
            Return
        Else
            Dim mc As DevComponents.DotNetBar.ButtonItem = sender
            Dim m As Guid = New Guid(mc.Name)
            If MyHub.mModuleMain.mProtocolManager.mProtocolList.ContainsKey(m) Then
                Dim mp As TankProtocolBase = MyHub.mModuleMain.mProtocolManager.mProtocolList(m)
                If mp.mIsUseBackupComm Then
                    If MsgBox("是否重新启用主串口?", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.Yes Then
                        mp.runMainComm()
                    End If
                End If
            End If
        End If
    End Sub
#End Region

#Region "具体操作"
    ''' <summary>
    ''' Shared by the ribbon command and the tank context menu. It requires a login and a current
    ''' tank in the tank view, then opens the parameter dialog for that tank's GID. Exceptions are
    ''' logged and not rethrown.
    ''' </summary>
    Public Sub TankParameter()
        If MyHub.mBase.mUserManager.isLogin = False Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
        Else
            If MyHub.mModuleMain.mTankView.mCurrentTank Is Nothing Then
                MsgBox("请选择要设置的罐.", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Else
                Try
                    ' The Using block disposes the dialog even when ShowDialog throws.
                    Using aForm As New FMTankParameter
                        aForm.mTankGID = MyHub.mModuleMain.mTankView.mCurrentTank.mGID
                        aForm.ShowDialog(MyHub.globalMainFormAdapter.getForm)
                        aForm.Close()
                    End Using
                Catch ex As Exception
                    MyHub.mBase.mDebugLog.writerError("FrmTankMonitorMainFace.xTMMenuTankParameter_Click", ex)
                End Try

            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the alert configuration dialog modally over the host form; a login is the only
    ''' requirement.
    ''' </summary>
    Private Sub xMenuAlert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuAlert.Click
        If MyHub.mBase.mUserManager.isLogin = False Then
            MsgBox("请先登陆,才能打开报警配置", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        Else
            Dim fm As Form = New FrmBaseAlert
            fm.ShowDialog(MyHub.globalMainFormAdapter.getForm)
            fm.Close()
            fm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Opens the alert filter dialog. It needs both a login and this machine running as the server,
    ''' and each check has its own message.
    ''' </summary>
    Private Sub xMenuAlertFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuAlertFilter.Click
        If MyHub.mBase.mUserManager.isLogin = False Then
            MsgBox("请先登陆", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        Else
            If MyHub.mBase.mLocalIsServer = False Then
                MsgBox("只有服务器才能配置", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Else
                Dim fm As FrmAlertFilter = New FrmAlertFilter
                fm.ShowDialog(MyHub.globalMainFormAdapter.getForm)
                fm.Dispose()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the timer settings only after the system configuration password check passes.
    ''' </summary>
    Private Sub xTMMenuTimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuTimer.Click
        If MyHub.mBase.systemConfigCheckPassword() Then
            Dim fm As FrmTimer = New FrmTimer
            fm.ShowDialog(MyHub.globalMainFormAdapter.getForm)
            fm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Opens the options dialog behind the same password check as the timer settings.
    ''' </summary>
    Private Sub xTMOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMOptions.Click
        If MyHub.mBase.systemConfigCheckPassword() Then
            Dim fm As FrmOptions = New FrmOptions
            fm.ShowDialog(MyHub.globalMainFormAdapter.getForm)
            fm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' On a client this does nothing and shows no message. On a server the gauge access needs a
    ''' finished system configuration.
    ''' </summary>
    Private Sub xMenuGaugeAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuGaugeAccess.Click
        If MyHub.mBase.mLocalIsServer = False Then

        Else
            If MyHub.mBase.mGlobalProperty.mSystemConfigOK = False Then
                MsgBox("当前组态未完成，无法执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MyHub.mModuleMain.mTankView.gaugeAccess()
            End If
        End If
    End Sub

    ''' <summary>
    ''' An unfinished configuration is reported, while a missing login silently does nothing.
    ''' </summary>
    Private Sub xMenuTankTask_Click(sender As System.Object, e As System.EventArgs) Handles xMenuTankTask.Click
        If MyHub.mBase.mGlobalProperty.mSystemConfigOK = False Then
            MsgBox("当前组态未完成，无法执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        If MyHub.mBase.mUserManager.isLogin = True Then
            MyHub.mModuleMain.mTankView.showTankTaskForm()
        End If
    End Sub


    ''' <summary>
    ''' Checks the configuration here; the login check happens inside tankCalculator, which the
    ''' context menu also calls.
    ''' </summary>
    Private Sub xTMMenuTankCalculator_Click(sender As System.Object, e As System.EventArgs) Handles xTMMenuTankCalculator.Click
        If MyHub.mBase.mGlobalProperty.mSystemConfigOK = False Then
            MsgBox("当前组态未完成，无法执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        tankCalculator()

    End Sub


    ''' <summary>
    ''' tankcalculator
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub tankCalculator()
        ' Shows the login message and returns when no user is logged in.
        If MyHub.mBase.mUserManager.isLogin = False Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If

        ' Opens the calculator modelessly, so each call opens another window.
        Dim aFormTankCalculator As New FrmTankCalculator
        aFormTankCalculator.Show()
    End Sub


    ''' <summary>
    ''' Shows the alert window only when the module's alert manager exists.
    ''' </summary>
    Private Sub xMenuAlertView_Click(sender As System.Object, e As System.EventArgs) Handles xMenuAlertView.Click
        If MyHub.mModuleMain.mAlert IsNot Nothing Then
            MyHub.mModuleMain.mAlert.setAlertFormVisible(True)
        End If
    End Sub

    ''' <summary>
    ''' Alerts are paused only when the password dialog returns OK. Exceptions are logged, and the
    ''' dialog is closed in every case.
    ''' </summary>
    Private Sub xTMMenuAlertPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuAlertPause.Click
        Dim fm As DlgPassword2 = New DlgPassword2
        Try

            If fm.ShowDialog(MyHub.globalMainFormAdapter.getForm) = DialogResult.OK Then
                MyHub.mModuleMain.mProperty.mAlertPause = True
                ' Keeps the pause and start menu items as a mutually exclusive checked pair.
                Me.xTMMenuAlertPause.Checked = True
                Me.xTMMenuAlertStart.Checked = False
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("FMTMMain.xTMMenuAlertPause_Click", ex)

        Finally
            fm.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Resuming alerts needs no password, unlike pausing them.
    ''' </summary>
    Private Sub xTMMenuAlertStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuAlertStart.Click
        MyHub.mModuleMain.mProperty.mAlertPause = False
        Me.xTMMenuAlertPause.Checked = False
        Me.xTMMenuAlertStart.Checked = True
    End Sub

    ''' <summary>
    ''' Acts only on a configured server whose configuration password check passes. It raises a
    ''' restart request for this module's extend key, with the confirmation text carried in the
    ''' event.
    ''' </summary>
    Private Sub xTMMenuRestart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuRestart.Click
        If MyHub.mBase.mGlobalProperty.mSystemConfigOK = False Then

        Else
            If MyHub.mBase.mLocalIsServer = False Then
                Return
            Else
                '重启
                If MyHub.mBase.systemConfigCheckPassword() Then
                    MyHub.mBase.mGlobalEvent.raiseModuleRestartEvent(MyHub.mModuleMain.getExtendKey(), "确定要重启罐监控模块吗？请注意，重启会影响数据计算。")
                End If
            End If
        End If
    End Sub

    Private Sub xTMMenuMultiView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuMultiView.Click
        ' The start and end busy notices bracket the multi-tank view setup.
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.StartLoad, "多罐图界面正在初始化")
        MyHub.mModuleMain.mTankView.showMultiView()
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.EndLoad, "多罐图界面初始化完毕")
    End Sub

    Private Sub xTMMenuSingleView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuSingleView.Click
        MyHub.mModuleMain.mTankView.showSingleView()
    End Sub
    Private Sub xMenuTableView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuTableView.Click
        MyHub.mModuleMain.mTankView.showTableView()
    End Sub
    ''' <summary>
    ''' Wired to xMenuAnalyzeView; it opens the chart view.
    ''' </summary>
    Private Sub xMenuProductView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuAnalyzeView.Click
        MyHub.mModuleMain.mTankView.showChartView()
    End Sub

    Private Sub xMenuGroupProductView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub xTMFlowView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMFlowView.Click
        MyHub.mModuleMain.mTankView.showFlowMonitorView()
    End Sub
    ''' <summary>
    ''' Does nothing without a current tank; otherwise it opens the history table modelessly.
    ''' </summary>
    Private Sub xTMHistoryView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMHistoryView.Click
        If MyHub.mModuleMain.mTankView.mCurrentTank Is Nothing Then

        Else
            Dim fm As FrmHistoryTable = New FrmHistoryTable
            fm.Show()
        End If
    End Sub

    ''' <summary>
    ''' Opens a new trend window modelessly on each click, with no login check.
    ''' </summary>
    Private Sub xTankHistoryView_Click(sender As System.Object, e As System.EventArgs) Handles xTankHistoryView.Click
        Dim aFM As New FrmTankHistoryTrendView2
        aFM.Show()

    End Sub
    ''' <summary>
    ''' Opens the alert search window modelessly, with no login check.
    ''' </summary>
    Private Sub xTMMenuAlertSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuAlertSearch.Click
        Dim ff As FrmDataAlertSearch = New FrmDataAlertSearch
        ff.Show()
    End Sub
    ''' <summary>
    ''' Opens the gauge access records window modelessly.
    ''' </summary>
    Private Sub xGuageAccessView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xGuageAccessView.Click
        Dim fm As FMGaugeAccessRecordset = New FMGaugeAccessRecordset
        fm.Show()
    End Sub

    ''' <summary>
    ''' Single-tank report, login required. The report menu items are also disabled by checkControl
    ''' when the task manager is off.
    ''' </summary>
    Private Sub xTMMenuSinglTank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuSinglTankReport.Click
        '需要登陆过以后才能使用此功能
        If MyHub.mBase.mUserManager.isLogin = False Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        Dim fm As FrmSingleTank = New FrmSingleTank
        fm.Show()
    End Sub

    ''' <summary>
    ''' Product task report, login required.
    ''' </summary>
    Private Sub xTMMenuProductTaskReport_Click(sender As System.Object, e As System.EventArgs) Handles xTMMenuProductTaskReport.Click
        If MyHub.mBase.mUserManager.isLogin = False Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        Else
            Dim aFM As New FrmProductGroupTotal
            aFM.Show()
        End If
    End Sub

    ''' <summary>
    ''' Tank group report, login required.
    ''' </summary>
    Private Sub xTMMenuGroupTank_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles xTMMenuGroupTankReport.Click
        If MyHub.mBase.mUserManager.isLogin = False Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        Else
            Dim ff As FrmTankGroupTotal = New FrmTankGroupTotal
            ff.Show()
        End If
    End Sub

    ''' <summary>
    ''' Real-time report, login required.
    ''' </summary>
    Private Sub xTMMenuTankRunTime_Click(sender As System.Object, e As System.EventArgs) Handles xTMMenuTankRunTime.Click
        If MyHub.mBase.mUserManager.isLogin = False Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        Else
            Dim fm As FrmRealReport = New FrmRealReport
            fm.Show()
        End If
    End Sub

    ''' <summary>
    ''' Index 0 is the "all groups" entry and maps to Guid.Empty. A higher index stores the selected
    ''' ValueObject's GID, and -1 (no selection) leaves the filter as it was. The tank list is
    ''' rebuilt in every case. For example, picking the item at index 2 sets the filter to that
    ''' item's mValue.
    ''' </summary>
    Private Sub xCmbTankGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCmbTankGroup.SelectedIndexChanged


        If Me.xCmbTankGroup.SelectedIndex = 0 Then
            MyHub.mModuleMain.mTankView.mTankFileter.mTankGroupGID = Guid.Empty
        ElseIf Me.xCmbTankGroup.SelectedIndex > 0 Then
            Dim aObject As Lorvinix.ShareModule.ValueObject(Of Guid) = Me.xCmbTankGroup.SelectedItem
            MyHub.mModuleMain.mTankView.mTankFileter.mTankGroupGID = aObject.mValue

        End If
        Me.bindTank()
    End Sub

    ''' <summary>
    ''' An invisible tree means loadProductList is rebinding, so the event is ignored. A Guid key
    ''' equal to ProductManager.sAllGID clears the product filter. A non-Guid key filters by the
    ''' node text, and any other Guid key leaves the filter unchanged. With no selected node the
    ''' filter is cleared.
    ''' </summary>
    Private Sub xProduct_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles xProduct.SelectedIndexChanged
        If Me.xProduct.Visible = False Then
            Return
        End If
        If Me.xProduct.SelectedNode IsNot Nothing Then
            If TypeOf (Me.xProduct.SelectedNode.DataKey) Is Guid Then
                If CType(Me.xProduct.SelectedNode.DataKey, Guid).Equals(ProductManager.sAllGID) Then
                    MyHub.mModuleMain.mTankView.mTankFileter.mProductName = ""
                End If
            Else
                MyHub.mModuleMain.mTankView.mTankFileter.mProductName = Me.xProduct.SelectedNode.Text
            End If
        Else
            MyHub.mModuleMain.mTankView.mTankFileter.mProductName = ""
        End If
        bindTank()
    End Sub

    ''' <summary>
    ''' Does nothing while the tank combo is hidden. DisplayMember and ValueMember are set before
    ''' DataSource so the new binding uses them. Assigning DataSource fetches a fresh filtered list
    ''' from the shared filter.
    ''' </summary>
    Friend Sub bindTank()
        If Me.xCmbTank.Visible = False Then

        Else
            Me.xCmbTank.ComboBoxEx.DisplayMember = TankData.sDisplayMember
            Me.xCmbTank.ComboBoxEx.ValueMember = TankData.sValueMember
            Me.xCmbTank.ComboBoxEx.DataSource = MyHub.mModuleMain.mTankView.mTankFileter.getFilterDataList
        End If
    End Sub

    ''' <summary>
    ''' Index 0 stores 0 in the status filter. A higher index stores the selected ValueObject's
    ''' theValue, and -1 leaves the filter unchanged. The tank list is then rebuilt.
    ''' </summary>
    Private Sub xTankStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTankStatus.SelectedIndexChanged
        If Me.xTankStatus.SelectedIndex = 0 Then
            MyHub.mModuleMain.mTankView.mTankFileter.mTankStatus = 0
        ElseIf Me.xTankStatus.SelectedIndex > 0 Then

            MyHub.mModuleMain.mTankView.mTankFileter.mTankStatus = CType(Me.xTankStatus.SelectedItem, Lorvinix.ShareModule.ValueObject).theValue

        End If
        bindTank()
    End Sub

    ''' <summary>
    ''' Requires a prior mergeMDI with a non-Nothing host, because _MDI is dereferenced without a
    ''' check.
    ''' </summary>
    Public Sub hideAlert()
        Me._MDI.hideBottomDockControl(Me.xAlertShow)
    End Sub

    ''' <summary>
    ''' Same precondition as hideAlert.
    ''' </summary>
    Public Sub showAlert()
        Me._MDI.showBottomDockControl(Me.xAlertShow)
    End Sub

    ''' <summary>
    ''' Decides what the host receives from the server role and from whether the system
    ''' configuration is finished. The configuration container goes only to a server. The view and
    ''' report containers need a finished configuration, and the access container needs both. The
    ''' status bar is always added. A finished configuration docks the alert panel at the bottom;
    ''' otherwise the configuration guide is docked on the left. removeMerge undoes this.
    ''' </summary>
    Public Overridable Sub mergeMDI(ByVal pMDI As DalnoLix.Contracts.Main.IMDIForm)
        Me._MDI = pMDI
        If Me._MDI Is Nothing Then
            Return
        End If
        If MyHub.mBase.mLocalIsServer Then
            pMDI.addRibbonMergeContainer(Me.xMergeContainerConfig)
        End If
        If MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
            pMDI.addRibbonMergeContainer(Me.xMergeContainerView)
            If MyHub.mBase.mLocalIsServer Then
                pMDI.addRibbonMergeContainer(Me.xMergeContainerAccess)
            End If
            pMDI.addRibbonMergeContainer(xMergeContainerReport)
        End If
        pMDI.addStatusBarContainer(Me.xBarStatus)
        ' The host's tank and tank group items (System) open this module's tank configuration.
        pMDI.BindingDelegate("TANK", AddressOf xTank_Executed)
        pMDI.BindingDelegate("TANKGROUP", AddressOf xTankGroup_Executed)
        ' Each host command is looked up by key and bound into the configuration guide only when
        ' the lookup succeeds; a failed lookup is simply skipped. Setting the local result to
        ' Nothing only drops the reference.
        Dim xCmdUserRes = pMDI.getCommand("XCMDUSER")
        If xCmdUserRes.mResult = EMSuccessFail.resultSuccess Then
            Me.xConfigHelp.bindingCommand(xCmdUserRes.mValue)
            xCmdUserRes = Nothing
        End If
        If xCmdUserRes IsNot Nothing Then
            xCmdUserRes = Nothing
        End If

        Dim xCmdDempartment = pMDI.getCommand("XCMDDEMPARTMENT")
        If xCmdDempartment.mResult = EMSuccessFail.resultSuccess Then
            Me.xConfigHelp.bindingCommand(xCmdDempartment.mValue)
            xCmdDempartment = Nothing
        End If
        If xCmdDempartment IsNot Nothing Then
            xCmdDempartment = Nothing
        End If

        Dim xCmdTank = pMDI.getCommand("xCmdTank")
        If xCmdTank.mResult = EMSuccessFail.resultSuccess Then
            Me.xConfigHelp.bindingCommand(xCmdTank.mValue)
            xCmdTank = Nothing
        End If
        If xCmdTank IsNot Nothing Then
            xCmdTank = Nothing
        End If

        Dim xCmdProduct = pMDI.getCommand("xCmdProduct")
        If xCmdProduct.mResult = EMSuccessFail.resultSuccess Then
            Me.xConfigHelp.bindingCommand(xCmdProduct.mValue)
            xCmdProduct = Nothing
        End If
        If xCmdProduct IsNot Nothing Then
            xCmdProduct = Nothing
        End If

        Dim xCmdTankGroup = pMDI.getCommand("xCmdTankGroup")
        If xCmdTankGroup.mResult = EMSuccessFail.resultSuccess Then
            Me.xConfigHelp.bindingCommand(xCmdTankGroup.mValue)
            xCmdTankGroup = Nothing
        End If
        If xCmdTankGroup IsNot Nothing Then
            xCmdTankGroup = Nothing
        End If

        ' The module's own communication and gauge commands are always bound into the guide,
        ' whatever the host lookups returned.
        Me.xConfigHelp.bindingCommand(Me.xCmdCommunication)
        Me.xConfigHelp.bindingCommand(Me.xCmdGauge)
        If MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
            pMDI.addBottomDockControl(Me.xAlertShow, True, "报警")
        Else
            pMDI.addLeftDockControl(Me.xConfigHelp, "配置向导")
        End If
        ' Resizes the host's docked panels after the dock changes above.
        pMDI.resizeDockControl()
    End Sub

    ''' <summary>
    ''' Does nothing when no host was merged. On a server it removes the access container even when
    ''' mergeMDI did not add it. The view and report containers are removed regardless of the
    ''' configuration state. The dock panel removed is chosen from mSystemConfigOK at removal time,
    ''' so it matches the panel added only if that flag has not changed since mergeMDI.
    ''' </summary>
    Friend Sub removeMerge()
        If Me._MDI Is Nothing Then
            Return
        End If
        If MyHub.mBase.mLocalIsServer Then
            Me._MDI.removeMergeContainer(Me.xMergeContainerConfig)
            Me._MDI.removeMergeContainer(Me.xMergeContainerAccess)
        End If

        Me._MDI.removeMergeContainer(Me.xMergeContainerView)
        Me._MDI.removeMergeContainer(Me.xMergeContainerReport)
        Me._MDI.removeStatusBarContainer(Me.xBarStatus)
        If MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
            Me._MDI.removeBottomDockControl(Me.xAlertShow)
        Else
            Me._MDI.removeLeftDockControl(Me.xConfigHelp)
        End If


    End Sub


    ''' <summary>
    ''' The menu opens only on a server with a logged-in user. The tank comes from the control that
    ''' opened the menu: either directly from an ITankContainer, or from the DataGridView row under
    ''' the mouse through its bound TankData. The result is stored in the menu's Tag. The run-state
    ''' check marks mirror the tank's mRunStateSet, and items are enabled or disabled from the
    ''' user's rights.
    ''' </summary>
    Private Sub xMenuStripTank_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles xMenuStripTank.Opening
        Dim ct As TankBase = Nothing
        'DEAL WITH LOCAL AUTH HERE
        If MyHub.mBase.mLocalIsServer = False Then
            e.Cancel = True
            Return
        Else

            If MyHub.mBase.mUserManager.isLogin = False Then
                e.Cancel = True
                Return
            End If
            Me.xMenuGaugeAccess.Enabled = MyHub.mBase.mUserManager.mRightManager.checkPurview(Me.xMenuGaugeAccess.Tag.ToString)

        End If


        'GET TANK 
        If TypeOf Me.xMenuStripTank.SourceControl Is DalnoLix.TankMonitor.Base.ITankContainer Then
            Dim mTankContainer As DalnoLix.TankMonitor.Base.ITankContainer = Me.xMenuStripTank.SourceControl
            ct = mTankContainer.mTank
        ElseIf TypeOf Me.xMenuStripTank.SourceControl Is DataGridView Then
            Dim aDGV As DataGridView = Me.xMenuStripTank.SourceControl
            ' MousePosition is in screen coordinates, so it is converted to the grid's client
            ' coordinates before hit-testing.
            Dim curPoint As System.Drawing.Point = aDGV.PointToClient(System.Windows.Forms.Control.MousePosition)
            Dim ht As System.Windows.Forms.DataGridView.HitTestInfo = aDGV.HitTest(curPoint.X, curPoint.Y)
            Dim mRow As DataGridViewRow = aDGV.Rows(ht.RowIndex)
            If mRow Is Nothing Then

            Else
                Dim mTankData As TankData = mRow.DataBoundItem
                ct = MyHub.mModuleMain.mTankFarm.getTank(mTankData.fTankGID)

            End If
        Else
            '没有实现的控件类型
            Return
        End If
        ' Every context-menu item handler reads the chosen tank back from this Tag.
        Me.xMenuStripTank.Tag = ct
        '检查当前设置是否有权限
        If MyHub.mBase.mUserManager.mRightManager.checkPurview(Me.xMenuTankStatus.Tag.ToString) Then
            Me.xMenuTankStatus.Enabled = True
            Me.xMenuTankStatusAuto.Checked = ct.mRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.auto
            Me.xMenuTankStatusInput.Checked = ct.mRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.input
            Me.xMenuTankStatusNormal.Checked = ct.mRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.still
            Me.xMenuTankStatusOutput.Checked = ct.mRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.output
        Else
            Me.xMenuTankStatus.Enabled = False
        End If


        ' The temporary-alert item appears only for a tank with a temporary alert enabled, and its
        ' rights check runs only while it is visible.
        If MyHub.mModuleMain.mAlert.haveEnableTempAlert(ct) Then
            Me.xChangeTempAlert.Visible = True
        Else
            Me.xChangeTempAlert.Visible = False
        End If
        If Me.xChangeTempAlert.Visible Then
            MyHub.mBase.mUserManager.disableIfNoRight(Me.xChangeTempAlert, True)
        End If
        MyHub.mBase.mUserManager.disableIfNoRight(Me.xStripMenuTankParameter, True)
        MyHub.mBase.mUserManager.disableIfNoRight(Me.xStripMenuGaugeAccess, True)
        MyHub.mBase.mUserManager.disableIfNoRight(Me.xMenuSelectProduct, True)
        MyHub.mBase.mUserManager.disableIfNoRight(Me.xMenuHand, True)
        MyHub.mBase.mUserManager.disableIfNoRight(Me.xMenuTankCalcator, True)

    End Sub

    ''' <summary>
    ''' Runs only when the menu Tag holds a tank. On the first opening the submenu is filled with
    ''' one item per product name, and the tank's current product is checked. Later openings reuse
    ''' those items, re-check the matching name and point every item's Tag at the tank now selected.
    ''' </summary>
    Private Sub xMenuSelectProduct_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles xMenuSelectProduct.DropDownOpening
        '看一下是不是罐，或者是DEVICE
        If TypeOf Me.xMenuStripTank.Tag Is TankBase Then
            Dim mTank As TankBase = Me.xMenuStripTank.Tag
            If Me._loadProduct = False Then
                Dim curProduct As String = mTank.mProductName
                Dim mProductList As List(Of String) = MyHub.mModuleMain.mProductManager.loadProductNameList()
                Me.xMenuSelectProduct.DropDownItems.Clear()
                If mProductList.Count > 0 Then
                    For Each productstr As String In mProductList
                        ' Each item calls xSelectProduct_Click and carries the tank in its Tag.
                        Dim mmsi As System.Windows.Forms.ToolStripMenuItem = xMenuSelectProduct.DropDownItems.Add(productstr, Nothing, AddressOf xSelectProduct_Click)
                        mmsi.Name = productstr
                        If productstr = curProduct Then
                            mmsi.Checked = True
                        End If
                        mmsi.Tag = mTank
                    Next
                End If
                Me._loadProduct = True
            Else
                For Each mmsi As System.Windows.Forms.ToolStripMenuItem In xMenuSelectProduct.DropDownItems
                    If mmsi.Text = mTank.mProductName Then
                        mmsi.Checked = True
                    Else
                        mmsi.Checked = False
                    End If
                    mmsi.Tag = mTank
                Next
            End If
        End If


    End Sub


    ''' <summary>
    ''' Makes the context tank the current tank first, because TankParameter works on the tank
    ''' view's current tank.
    ''' </summary>
    Private Sub xStripMenuTankParameter_Click(sender As System.Object, e As System.EventArgs) Handles xStripMenuTankParameter.Click
        If TypeOf Me.xMenuStripTank.Tag Is TankBase Then
            Dim mTank As TankBase = Me.xMenuStripTank.Tag
            MyHub.mModuleMain.mTankView.changCurrentTank(mTank, False)
        End If
        Me.TankParameter()
    End Sub

    ''' <summary>
    ''' The clicked item's Tag supplies the tank and its text supplies the new product name. The
    ''' change is applied only after the user answers Yes.
    ''' </summary>
    Private Sub xSelectProduct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TypeOf sender Is ToolStripMenuItem Then
            Dim mmsi As ToolStripMenuItem = sender
            If mmsi.Tag Is Nothing Then

            Else
                Dim mTank As TankBase = mmsi.Tag
                If MsgBox(String.Format("确定要把罐{0}的产品改为{1}吗?", mTank.mTankName, mmsi.Text), MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                Else
                    mTank.setProductName(mmsi.Text)
                End If
            End If

        Else
        End If
    End Sub

    ''' <summary>
    ''' Sets the context tank to the still state after confirmation; the input, output and auto
    ''' handlers below follow the same pattern with their own states.
    ''' </summary>
    Private Sub xMenuTankStatusNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuTankStatusNormal.Click
        If TypeOf Me.xMenuStripTank.Tag Is TankBase Then
            Dim mTank As TankBase = Me.xMenuStripTank.Tag
            Me.setTankFettle(mTank, DalnoLix.ShareModule.EnumTankWorkState.still)
            Return
        Else
        End If
    End Sub

    ''' <summary>
    ''' A Nothing tank is ignored. The confirmation text uses the display name of the requested
    ''' state from TMEnumProvider. After a Yes, anything other than handleOK shows the result's
    ''' mInfo.
    ''' </summary>
    Private Sub setTankFettle(ByVal pTank As TankBase, ByVal pSet As DalnoLix.ShareModule.EnumTankWorkState)
        If pTank Is Nothing Then Return
        Dim s As String = TMEnumProvider.getTankRunStateText(pSet)
        s = String.Format("确定要把罐{0}设置为{1}吗？", pTank.mTankName, s)
        If MsgBox(s, MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
        Else
            Dim mResult As HandleResult = pTank.setRunState(pSet, True)
            If mResult.mResult = EMHandleResult.handleOK Then
            Else
                MsgBox(mResult.mInfo, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            End If
        End If
    End Sub

    Private Sub xMenuTankStatusInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuTankStatusInput.Click
        If TypeOf Me.xMenuStripTank.Tag Is TankBase Then
            Dim mTank As TankBase = Me.xMenuStripTank.Tag
            Me.setTankFettle(mTank, DalnoLix.ShareModule.EnumTankWorkState.input)
            Return
        Else
        End If
    End Sub

    Private Sub xMenuTankStatusOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuTankStatusOutput.Click
        If TypeOf Me.xMenuStripTank.Tag Is TankBase Then
            Dim mTank As TankBase = Me.xMenuStripTank.Tag
            Me.setTankFettle(mTank, DalnoLix.ShareModule.EnumTankWorkState.output)
            Return
        Else
        End If
    End Sub

    Private Sub xMenuTankStatusAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuTankStatusAuto.Click
        If TypeOf Me.xMenuStripTank.Tag Is TankBase Then
            Dim mTank As TankBase = Me.xMenuStripTank.Tag
            Me.setTankFettle(mTank, DalnoLix.ShareModule.EnumTankWorkState.auto)
            Return
        Else
        End If
    End Sub

    ''' <summary>
    ''' Makes the context tank current, then starts a gauge access on it.
    ''' </summary>
    Private Sub xStripMenuGaugeAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xStripMenuGaugeAccess.Click
        If TypeOf Me.xMenuStripTank.Tag Is TankBase Then
            Dim mTank As TankBase = Me.xMenuStripTank.Tag
            MyHub.mModuleMain.mTankView.changCurrentTank(mTank, False)
            MyHub.mModuleMain.mTankView.gaugeAccess()
            Return
        Else
        End If
    End Sub


    Protected Overridable Sub test_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the global parameter dialog modally after a login check.
    ''' </summary>
    Private Sub xButtonGlobal_Click(sender As System.Object, e As System.EventArgs) Handles xButtonGlobalConfig.Click
        '需要登陆过以后才能使用此功能
        If MyHub.mBase.mUserManager.isLogin = False Then
            MsgBox("登陆以后才能使用此功能", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return
        End If
        Dim aForm As System.Windows.Forms.Form = New FMGlobalParameter
        aForm.ShowDialog(MyHub.globalMainFormAdapter.getForm)
        aForm.Close()
        aForm.Dispose()

    End Sub


#Region "配置相关"

    ''' <summary>
    ''' Needs a login, an authenticated identity and the configuration password. After the dialog
    ''' closes, a mNeedRestart answer of yes raises a restart request for the module key the dialog
    ''' was given.
    ''' </summary>
    Private Sub xCmdCommunication_Executed(sender As System.Object, e As System.EventArgs) Handles xCmdCommunication.Executed
        If MyHub.mBase.mUserManager.isLogin = False Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If

        If MyHub.mBase.mUserManager.Identity.IsAuthenticated Then

            If MyHub.mBase.systemConfigCheckPassword Then
                Using aFM As New FMCommunicationConfig
                    aFM.mModule = MyHub.mModuleMain.getExtendKey
                    aFM.ShowDialog(MyHub.globalMainFormAdapter.getForm)
                    If aFM.mNeedRestart.mResult = EMYesNo.resultYes Then
                        MyHub.mBase.mGlobalEvent.raiseModuleRestartEvent(aFM.mModule, "配置信息改变，需要重启监控模块.")
                    End If
                    aFM.Close()
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same three checks as the communication command, then opens the meter configuration dialog
    ''' modally.
    ''' </summary>
    Protected Overridable Sub xCmdGauge_Executed(sender As System.Object, e As System.EventArgs) Handles xCmdGauge.Executed
        If MyHub.mBase.mUserManager.isLogin = False Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If

        If MyHub.mBase.mUserManager.Identity.IsAuthenticated Then
            If MyHub.mBase.systemConfigCheckPassword Then
                Dim aFM As Form = New FMMeterConfig2
                aFM.ShowDialog(MyHub.globalMainFormAdapter.getForm)
                aFM.Close()
                aFM.Dispose()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The host's tank item (bound in mergeMDI): login, then the system configuration password,
    ''' then the tank configuration.
    ''' </summary>
    Protected Overridable Sub xTank_Executed(sender As Object, e As EventArgs)
        If MyHub.mBase.mUserManager.isLogin = False Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        If MyHub.mBase.systemConfigCheckPassword = False Then Return
        Using aFM As New FmTankConfig
            aFM.ShowDialog(MyHub.globalMainFormAdapter.getForm)
        End Using
    End Sub

    ''' <summary>
    ''' Same login and password gate as xTank_Executed. The group dialog is opened with mForSelect
    ''' set to False.
    ''' </summary>
    Private Sub xTankGroup_Executed(sender As Object, e As EventArgs)
        If MyHub.mBase.mUserManager.isLogin = False Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        If MyHub.mBase.systemConfigCheckPassword = False Then Return
        Using aFM As New FrmTankGroup With {.mForSelect = False}
            aFM.ShowDialog(MyHub.globalMainFormAdapter.getForm)
        End Using
    End Sub
#End Region

    ''' <summary>
    ''' A negative index (no selection) raises nothing. Otherwise the select-tank event is raised
    ''' with this form as sender and the tank's GID and name.
    ''' </summary>
    Private Sub xCmbTank_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCmbTank.SelectedIndexChanged
        If Me.xCmbTank.SelectedIndex < 0 Then
            Return
        Else
            Dim mTank As TankData = Me.xCmbTank.SelectedItem
            MyHub.mModuleMain.mEvent.raiseEventSelectTank(Me, mTank.mGID, mTank.fTankName)
        End If
    End Sub

    ''' <summary>
    ''' Needs a finished configuration and a current tank, and shows the density and temperature
    ''' view as an MDI child for that tank's GID.
    ''' </summary>
    Private Sub xMultiProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMultiProfile.Click
        If MyHub.mBase.mGlobalProperty.mSystemConfigOK = False Then
            MsgBox("当前组态未完成，无法执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        If MyHub.mModuleMain.mTankView.mCurrentTank Is Nothing Then
            MsgBox("当前无罐数据，无法执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If

        MyHub.mModuleMain.mTankView.showMDIChild(GetType(FMDensity8TemperatureView), MyHub.mModuleMain.mTankView.mCurrentTank.mGID, Nothing)

    End Sub

    ''' <summary>
    ''' Returns when the base is missing, halted or this form is disposed; otherwise re-applies
    ''' control enabling.
    ''' </summary>
    Protected Overridable Sub _GlobalEvent_UserRightChange(ByVal sender As Object, ByVal e As System.EventArgs)
        If MyHub.mBase Is Nothing Then
            Return
        End If
        If MyHub.mBase.mHalt Then
            Return
        End If
        If Me.IsDisposed Then
            Return
        End If
        Me.checkControl(sender, e)
    End Sub

    ''' <summary>
    ''' Re-posts itself to the host form's thread when needed. On the UI thread it applies the
    ''' configuration, task-manager, rights, edition and analyzer rules to the menu items. The
    ''' configuration and task-manager rules only switch items off; nothing in this method switches
    ''' them back on.
    ''' </summary>
    Protected Overridable Sub checkControl(ByVal sender As Object, ByVal e As System.EventArgs)
        If MyHub.mBase Is Nothing Then
            Return
        End If
        If MyHub.mBase.mHalt Then
            Return
        End If
        If Me.IsDisposed Then
            Return
        End If
        If MyHub.globalMainFormAdapter.getForm.InvokeRequired Then
            Dim x As EventHandler = AddressOf checkControl
            MyHub.globalMainFormAdapter.getForm.BeginInvoke(x, New Object() {sender, e})
        Else
            ' Stays False when the global property object is Nothing, so an unknown configuration
            ' state counts as unfinished.
            Dim systemConfigOK As Boolean
            If MyHub.mBase.mGlobalProperty IsNot Nothing Then
                systemConfigOK = MyHub.mBase.mGlobalProperty.mSystemConfigOK
            End If
            '判断当前组态是否完成
            If systemConfigOK = False Then
                Me.xTMMenuTankParameter.Enabled = False
            End If

            If MyHub.mModuleMain.mProperty IsNot Nothing Then
                If MyHub.mModuleMain.mProperty.mUseTaskManager = False Then
                    Me.xMenuTankTask.Enabled = False
                    Me.xTMMenuSinglTankReport.Enabled = False
                    Me.xTMMenuGroupTankReport.Enabled = False
                    Me.xTMMenuProductTaskReport.Enabled = False
                End If
            End If

            ' Each command is gated by the right named in the Tag of its matching menu item.
            With MyHub.mBase.mUserManager
                .disableIfNoRight(Me.xCmdCommunication, Me.xMenuTankMonitorCom.Tag.ToString, True)
                .disableIfNoRight(Me.xCmdGauge, Me.xMenuItemTMMeterConfig.Tag.ToString, True)

            End With

            ' Items are disabled according to the licensed edition level. The shell temperature
            ' view is hidden unconditionally here.
            With MyHub.mBase.mSNControler
                .disableIfLessProfessional(Me.xMenuAnalyzeView, "")
                .disableIfLessProfessional(Me.xMultiProfile, "")
                Me.xViewShellTem.Visible = False

                .disableIfLessThenAdvanced(Me.xMultiPressView, "")
                .disableIfLessProfessional(Me.xGuageAccessView, "")
            End With
            ' The analyzer item is shown or hidden to match the module's mEnableLPAnalyzer flag.
            If MyHub.mModuleMain.mProperty.mEnableLPAnalyzer Then
                Me.xLPAnalyzer.Visible = True
            Else
                Me.xLPAnalyzer.Visible = False
            End If
        End If
    End Sub

    Private Sub xButtonManualData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonManualData.Click
        ' Enters manual data for the tank view's current tank, with no extra checks here.
        MyHub.mModuleMain.mTankView.manualData()
    End Sub

    Private Sub xMultiPressView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMultiPressView.Click
        MyHub.mModuleMain.mTankView.showMultiPressView()
    End Sub

    Private Sub xViewShellTem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xViewShellTem.Click
        MyHub.mModuleMain.mTankView.showShellTemView()
    End Sub

    ''' <summary>
    ''' Passes the context tank to the alert manager's temporary-alert check.
    ''' </summary>
    Private Sub xChangeTempAlert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xChangeTempAlert.Click
        If TypeOf Me.xMenuStripTank.Tag Is TankBase Then
            Dim mTank As TankBase = Me.xMenuStripTank.Tag
            '检查
            MyHub.mModuleMain.mAlert.checkTankAlertCanChangedToTemp(mTank, True)
            Return
        Else
        End If
    End Sub

    ''' <summary>
    ''' Makes the context tank current before opening manual data, which works on the current tank.
    ''' </summary>
    Private Sub xMenuHand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuHand.Click
        If TypeOf Me.xMenuStripTank.Tag Is TankBase Then
            Dim mTank As TankBase = Me.xMenuStripTank.Tag
            MyHub.mModuleMain.mTankView.changCurrentTank(mTank, False)
        End If
        MyHub.mModuleMain.mTankView.manualData()
    End Sub

    ''' <summary>
    ''' Makes the context tank current, then goes through tankCalculator's login check.
    ''' </summary>
    Private Sub xMenuTankCalcator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuTankCalcator.Click
        If TypeOf Me.xMenuStripTank.Tag Is TankBase Then
            Dim mTank As TankBase = Me.xMenuStripTank.Tag
            MyHub.mModuleMain.mTankView.changCurrentTank(mTank, False)
        End If
        tankCalculator()
    End Sub
    ''' <summary>
    ''' Opens the density history dialog modally without an owner form, after a login check.
    ''' </summary>
    Private Sub xDensityHistory_Click(sender As System.Object, e As System.EventArgs) Handles xDensityHistory.Click
        If MyHub.mBase.mUserManager.isLogin = False Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        Dim aFM As FMTankDensityHistory = New FMTankDensityHistory
        aFM.ShowDialog()
        aFM.Dispose()
    End Sub

    ''' <summary>
    ''' The guide chooses one of three amendment forms: the LP adjustment form, the simple amendment
    ''' form, or, for any other mode, the active-module form. Each form is given the current tank
    ''' and shown modally. Nothing opens unless the guide returns OK.
    ''' </summary>
    Private Sub xLPAnalyzer_Click(sender As System.Object, e As System.EventArgs) Handles xLPAnalyzer.Click
        If MyHub.mBase.mUserManager.isLogin = False Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        Using aFMGuide As New FMLPAmendmentGuide
            If aFMGuide.ShowDialog() = Windows.Forms.DialogResult.OK Then
                '合法的生效的操作
                If aFMGuide.mLPAmendmentType = EMLPAmendmentMode.LPSimpleAjuse Then
                    Dim aFM As New FMLPAmendment

                    ' Set only on the LP adjustment form, before its init.
                    aFM.mShowByUser = True
                    aFM.init()
                    aFM.mTank = MyHub.mModuleMain.mTankView.mCurrentTank
                    aFM.ShowDialog()
                    aFM.Close()

                ElseIf aFMGuide.mLPAmendmentType = EMLPAmendmentMode.SimspleAmendment Then

                    Dim aFM As New FMLPSimpleAmendment
                    aFM.init()
                    aFM.mTank = MyHub.mModuleMain.mTankView.mCurrentTank
                    aFM.ShowDialog()
                    aFM.Close()

                Else

                    Dim aFM As New FMLPActiveModule
                    aFM.init()
                    aFM.mTank = MyHub.mModuleMain.mTankView.mCurrentTank
                    aFM.ShowDialog()
                    aFM.Close()
                End If

            End If
            aFMGuide.Close()
        End Using

    End Sub


    Private Sub xCmdUser_Executed_1(sender As System.Object, e As System.EventArgs) Handles xCmdUser.Executed
        MsgBox("Replcate command 测试成功")
    End Sub


    ''' <summary>
    ''' The ribbon command shares the login and current-tank checks in TankParameter.
    ''' </summary>
    Private Sub xCmdTankParameter_Executed(sender As System.Object, e As System.EventArgs) Handles xCmdTankParameter.Executed
        TankParameter()
    End Sub

    Private Sub xTMLableStatus_Click(sender As System.Object, e As System.EventArgs) Handles xTMLableStatus.Click

    End Sub
#End Region

End Class

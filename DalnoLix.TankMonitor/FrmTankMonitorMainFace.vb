' Main tank-monitor form: it fills the tank-group, tank-status and product filter combos, shows
' the remoting role and port status in the status strip, and routes menu and toolbar clicks to the
' shared tank view, dialogs and module objects in mModuleMain and mBase. Events from
' mModuleMain.mEvent and mBase.mGlobalEvent can arrive on worker threads. Those handlers re-post
' themselves through MyHub.globalMainForm.BeginInvoke before touching controls. init must run
' before the form is used, because it attaches both event sources and creates _Timer2, which
' FormClosed later stops. The filter combos write into mTankView.mTankFileter instead of filtering
' anything here.
Imports System.Timers
Imports Lorvinix.DBProxy.DBFacade
Partial Public Class FrmTankMonitorMainFace
    ''' <summary>
    ''' Matches mEvent_eIOInfo's signature so that handler can queue itself onto the UI thread.
    ''' </summary>
    Private Delegate Sub DGEvent_eIOInfo(ByVal sender As Object, ByVal e As MMSMessageArgs)

    Private WithEvents _GlobalEvent As GlobalEvent
    Private WithEvents _Timer2 As System.Timers.Timer
    Private WithEvents _MyEvent As MyEvent
    ''' <summary>
    ''' Fills the filter combo boxes in init. The True argument is passed on every load.
    ''' </summary>
    Private _LoadProxy As TMLoadProxy = New TMLoadProxy
    Private _index As Integer

    ''' <summary>
    ''' Step directions for the demo random walk in Timer2_Tick: +1 climbs, -1 falls. All gauges
    ''' share them, so one gauge reaching a bound reverses the direction for every gauge after it.
    ''' </summary>
    Private _DemoLevelTarget As Integer = 1
    Private _DemoWaterLevelTarget As Integer = 1
    Private _DemoTemTarget As Integer = 1
    ''' <summary>
    ''' Order matters: the combos are filled before the event fields are assigned, so their
    ''' WithEvents handlers start only after that.
    ''' </summary>
    Public Sub init()
        loadTankGroup()
        _LoadProxy.loadTankStatus(xTankStatus.ComboBox, True)
        loadProductList()
        _GlobalEvent = mBase.mGlobalEvent
        _MyEvent = mModuleMain.mEvent
        xLabMaxTank.Text = mBase.getModuleValue(ModuleConfigEnum.stPC_TankNumber, True)

        ' Elapsed fires every 1000 ms on a thread-pool thread once the timer is running.
        ' Timer2_Tick therefore runs off the UI thread.
        _Timer2 = New System.Timers.Timer(1000)

        showTMRemotingStatus()


    End Sub


    Private Sub loadTankGroup()
        _LoadProxy.loadTankGroup(xCmbTankGroup.ComboBox, True)
    End Sub

    Private Sub loadProductList()

        _LoadProxy.LoadGoods(DalnoLix.Contracts.Base.StatusEnum.EFFECTIVE, xProduct.ComboBox, True)

    End Sub

    ''' <summary>
    ''' Polls the remoting role on the form timer, alongside the push updates from
    ''' _GlobalEvent_eRemotingStatusChange.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xStatusCheckTimer.Tick
        showTMRemotingStatus()
    End Sub



    ''' <summary>
    ''' The checks run in order, and the first that matches decides the text placed into the format
    ''' string held in xHotBackStatus.Tag. No remoting object gives "not enabled"; an inactive one
    ''' gives "inactive"; an active client gives "client". Anything else gives "host".
    ''' </summary>
    Private Sub showTMRemotingStatus()

        If mModuleMain.mRemoting Is Nothing Then
            xHotBackStatus.Text = String.Format(xHotBackStatus.Tag, "未启用")
            Return
        End If
        If Not mModuleMain.mRemoting.mIsActive Then
            xHotBackStatus.Text = String.Format(xHotBackStatus.Tag, "未活动")
            Return
        End If
        If mModuleMain.mRemoting.mIsClient Then
            xHotBackStatus.Text = String.Format(xHotBackStatus.Tag, "客户端")
            Return
        End If
        xHotBackStatus.Text = String.Format(xHotBackStatus.Tag, "主机端")

    End Sub

    ''' <summary>
    ''' The communication settings dialog opens only after the system configuration password check
    ''' succeeds.
    ''' </summary>
    Private Sub xMenuTankMonitorCom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuTankMonitorCom.Click

        If (mBase.systemConfigCheckPassword()) Then
            Dim lDlgWaterOutConfig As New FMCommunicationConfig
            lDlgWaterOutConfig.ShowDialog()
            lDlgWaterOutConfig.Close()
        End If

    End Sub

    Private Sub xMenuItemTMMeterConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuItemTMMeterConfig.Click
        If (mBase.systemConfigCheckPassword()) Then
            Dim lDlg As New FrmMeterConfig
            lDlg.ShowDialog()
            lDlg.Close()
        End If
    End Sub


    Private Sub TestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub xMenuAlert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuAlert.Click
        Dim lDlg As FrmBaseAlert = New FrmBaseAlert
        lDlg.ShowDialog()
        lDlg.Close()
    End Sub

    Private Sub xTMMenuMultiTankView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuMultiTankView.Click
        mModuleMain.mTankView.showMultiView()
    End Sub

    Private Sub xTMMenuSingleTankView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuSingleTankView.Click
        mModuleMain.mTankView.showSingleView()
    End Sub


    ''' <summary>
    ''' Demo data generator: moves each gauge's level, water level and temperature a random step
    ''' from its current value, clamps the result, and feeds it back through the gauge's handlers as
    ''' if a reading had arrived.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles _Timer2.Elapsed

        Dim lGauge As GaugeEnraf

        Dim lLevel As Double
        Dim lWaterLevel As Double
        Dim lTem As Double

        Dim lMaxLevel As Single
        ' A new Random is created on each tick, and one instance is shared by all gauges in that
        ' tick.
        Dim lRandom As Random = New Random
        If mModuleMain.mTankFarm Is Nothing Then
            Return
        End If
        ' Returns quietly while the tank farm is not built yet.
        For Each lMeter As GaugeBase In mModuleMain.mTankFarm.mGaugeList.Values

            ' Implicit narrowing conversion: each entry in mGaugeList must be a GaugeEnraf, or
            ' this line throws InvalidCastException.
            lGauge = lMeter

            lMaxLevel = lGauge.mContextTank.mTankHeight

            ' Next(0, 10) gives 0 to 9. Example: level 5.0 with direction +1 and a draw of 7 gives
            ' 12. If the tank height is 10, the value is clamped to 10 and the direction flips to
            ' -1.
            lLevel = lRandom.Next(0, 10) * _DemoLevelTarget + lGauge.mData.fLevel
            ' A level above the tank height or below zero is clamped to that bound. The direction
            ' then reverses so later steps move back into range.
            If lLevel > lMaxLevel Then
                _DemoLevelTarget = -1
                lLevel = lMaxLevel
            ElseIf lLevel < 0 Then
                _DemoLevelTarget = 1
                lLevel = 0
            End If
            lLevel = Math.Round(lLevel, 2)

            ' Next(0, 2) gives 0 or 1, so water moves at most 1 per tick. It is capped by the
            ' level just computed, so water never exceeds product level.
            lWaterLevel = lRandom.Next(0, 2) * _DemoWaterLevelTarget + lGauge.mData.fWaterLevel
            If lWaterLevel > lLevel Then
                _DemoWaterLevelTarget = -1
                lWaterLevel = lLevel
            ElseIf lWaterLevel < 0 Then
                _DemoWaterLevelTarget = 1
                lWaterLevel = 0
            End If
            lWaterLevel = Math.Round(lWaterLevel, 2)

            ' Temperature walks in steps of 0 or 1 and is kept within -20 to 60.
            lTem = lRandom.Next(0, 2) * _DemoTemTarget + lGauge.mData.fTemperature
            If lTem > 60 Then
                _DemoTemTarget = -1
                lTem = 60
            ElseIf lTem < -20 Then
                _DemoTemTarget = 1
                lTem = -20
            End If
            lTem = Math.Round(lTem, 2)

            ' Level and temperature go in as strings with '-' as the second argument, while water
            ' level goes in as a number. This mirrors how the gauge accepts each reading.
            lGauge.handleLevel(lLevel.ToString, "-"c)
            lGauge.setWaterLevel(lWaterLevel)
            lGauge.handleTemperature(lTem.ToString, "-"c)

        Next

    End Sub

    Private Sub _GlobalEvent_eGlobalViewChange(ByVal sender As Object, ByVal e As GlobalViewChangeEventArgs) Handles _GlobalEvent.eGlobalViewChange
        If e.mModule <> ExtendModuleEnum.tankMonitor Then Return
    End Sub

    ''' <summary>
    ''' Ignores events with no sender and events this form raised itself. For selectTankGroup, the
    ''' value is read as a string but not applied here.
    ''' </summary>
    Private Sub _MyEvent_eTMEvent(ByVal sender As Object, ByVal e As TMEventArgs) Handles _MyEvent.eTMEvent

        If sender Is Nothing Then Return
        If sender.Equals(Me) Then Return
        Select Case e.mEvent
            Case EnumCommon.EnumTMEvents.selectTankGroup
                If e.myValue Is Nothing Then
                    Return
                End If
                Dim lGroupGuid As String = TryCast(e.myValue, String)
        End Select

    End Sub

    ''' <summary>
    ''' Guarded by IsDisposed, because events can still arrive after the form closes. Off the UI
    ''' thread, the call is queued with BeginInvoke and returns at once; the queued call then
    ''' re-enters here on the UI thread.
    ''' </summary>
    Private Sub mEvent_eTMMessage(ByVal sender As Object, ByVal e As TMMessageArgs) Handles _MyEvent.eTMMessage

        If Me.IsDisposed Then
            Return
        End If
        ' Marshalling checks the shared main form rather than this form. The update below
        ' therefore relies on both forms belonging to the same UI thread.
        If MyHub.globalMainForm.InvokeRequired Then
            Dim lDlg As DGMyEvent_eTMMessage = New DGMyEvent_eTMMessage(AddressOf mEvent_eTMMessage)
            MyHub.globalMainForm.BeginInvoke(lDlg, New Object() {sender, e})
        Else
            If e.mMessageType = EnumCommon.EnumTMMessage.statusControl Then
                xTMLableStatus.Text = String.Format(xTMLableStatus.Tag, e.mInfo)
            End If
        End If

    End Sub

    Private Delegate Sub DGMyEvent_eTMMessage(ByVal sender As Object, ByVal e As TMMessageArgs)

    ''' <summary>
    ''' Same re-post-to-UI-thread pattern as mEvent_eTMMessage. The sender is the IO adapter whose
    ''' port status changed, and it is cast to IOAdapterBase.
    ''' </summary>
    Private Sub mEvent_eIOInfo(ByVal sender As Object, ByVal e As MMSMessageArgs) Handles _MyEvent.eTMIOInfo

        If Me.IsDisposed Then Return
        If MyHub.globalMainForm.InvokeRequired Then
            Dim lDlg As DGEvent_eIOInfo = New DGEvent_eIOInfo(AddressOf mEvent_eIOInfo)
            MyHub.globalMainForm.BeginInvoke(lDlg, New Object() {sender, e})
        Else
            ' The null check happens only after marshalling, so a null sender is still queued once
            ' before it is dropped.
            If sender Is Nothing Then Return
            Dim lAdapter As IOAdapterBase
            lAdapter = sender
            showCOMMStatus(lAdapter, e)
        End If

    End Sub

    ''' <summary>
    ''' Keeps one drop-down item per port under xComm, keyed by the port's GID string. Later
    ''' messages for the same port overwrite that item's text instead of adding another.
    ''' </summary>
    Private Sub showCOMMStatus(ByVal pIOAdapter As IOAdapterBase, ByVal pMessage As MMSMessageArgs)
        If pIOAdapter Is Nothing Then Return

        Dim lName As String = pIOAdapter.mCommConfig.mContextPort.fName
        ' This key becomes the menu item's Name. xProtocol_Click parses it back with New Guid, so
        ' it must stay a GUID string.
        Dim lKey As String = pIOAdapter.mCommConfig.mContextPort.mGID.ToString

        ' Ports without a name are not shown at all.
        If String.IsNullOrEmpty(lName) Then Return

        Dim lInfo As String = lName
        If Not pIOAdapter Is Nothing Then
            ' Virtual takes precedence over backup, so at most one of the two tags is added. The
            ' disconnected tag is added independently. Example: a backup port "COM3" that is
            ' disconnected, with message "timeout", shows "COM3(备用口)中断:timeout".
            If pIOAdapter.mIsVirtual Then
                lInfo += "(虚拟口)"
            ElseIf pIOAdapter.mIsBackup Then
                lInfo += "(备用口)"
            End If
            If pIOAdapter.disConnected Then
                lInfo += "中断"
            End If
        End If

        lInfo += ":" & pMessage.mInfo

        Try

            ' Updates the existing item in place and returns. The click handler below is therefore
            ' attached once per item and never stacked.
            If xComm.DropDownItems.ContainsKey(lKey) Then
                xComm.DropDownItems(lKey).Text = lInfo
                Return
            End If

            ' Only serial-port entries get a click handler, so only they can offer a switch back
            ' to the main port.
            Dim lItem As ToolStripItem = xComm.DropDownItems.Add(lInfo)
            lItem.Name = lKey
            If TypeOf pIOAdapter.mCommConfig.mContextPort Is DalnoLix.Entity.Config_SerialPort Then
                AddHandler lItem.Click, AddressOf xProtocol_Click
            End If
        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex, "showCOMMStatus")
        End Try


    End Sub


    ''' <summary>
    ''' Reached by clicking a serial-port status item. The item's Name holds the port GID, which is
    ''' used to find the protocol in mProtocolList.
    ''' </summary>
    Private Sub xProtocol_Click(ByVal sender As Object, ByVal e As EventArgs)
        If sender Is Nothing Then Return
        Dim lItem As ToolStripItem = sender
        Dim lGUID As Guid = New Guid(lItem.Name)

        If mModuleMain.mProtocolManager.mProtocolList.ContainsKey(lGUID) Then
            Dim lProtocol As ProtocolBase = mModuleMain.mProtocolManager.mProtocolList(lGUID)
            ' The prompt appears only while the protocol is running on its backup port. Answering
            ' Yes calls runMainComm; otherwise nothing changes.
            If lProtocol.mIsUseBackupComm Then
                If MsgBox("是否重新启用主串口?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, MyHub.mBase.appTitle) = MsgBoxResult.Yes Then
                    lProtocol.runMainComm()
                End If
            End If
        End If

    End Sub


    Private Delegate Sub _GlobalEvent_eRemotingStatusChangeCaller(sender As Object, e As RemotingStatusChangeEventArgs)
    ''' <summary>
    ''' Re-posts itself to the UI thread, then refreshes the same label that the polling timer
    ''' updates.
    ''' </summary>
    Private Sub _GlobalEvent_eRemotingStatusChange(sender As Object, e As RemotingStatusChangeEventArgs) Handles _GlobalEvent.eTMRemotingStatusChange
        If MyHub.globalMainForm.InvokeRequired Then

            Dim l1 As _GlobalEvent_eRemotingStatusChangeCaller = New _GlobalEvent_eRemotingStatusChangeCaller(AddressOf _GlobalEvent_eRemotingStatusChange)
            MyHub.globalMainForm.BeginInvoke(l1, New Object() {sender, e})
        Else

            showTMRemotingStatus()

        End If
    End Sub

    ''' <summary>
    ''' Ignores null senders and changes this form raised itself. Only a tank-count change refreshes
    ''' the maximum-tank label, reading the configured value again.
    ''' </summary>
    Private Sub _GlobalEvent_globalStatusChange(ByVal sender As Object, ByVal e As GlobalStatusChangedEventArgs) Handles _GlobalEvent.globalStatusChange
        If sender Is Nothing Then Return
        If sender.Equals(Me) Then Return

        If (e.mGlobalStatus = GlobalStatuChangedEmum.bGlobalOnTankNumberChanged) Then
            xLabMaxTank.Text = mBase.getModuleValue(ModuleConfigEnum.stPC_TankNumber, True)
        End If
    End Sub

    Private Sub xTMMenuTimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuTimer.Click
        mModuleMain.mTankTimer.show()
    End Sub

    ''' <summary>
    ''' The report and analysis windows below require a signed-in user. They open modeless, so
    ''' several copies can exist at once.
    ''' </summary>
    Private Sub xTMMenuSinglTank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuSinglTank.Click

        If Not My.User.IsAuthenticated Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        Dim lDlg As FrmSingleTank
        lDlg = New FrmSingleTank
        lDlg.Show()
    End Sub

    Private Sub xTMMenuGroupTank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuGroupTank.Click
        If Not My.User.IsAuthenticated Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        Dim lDlg As FrmTankGroupTotal
        lDlg = New FrmTankGroupTotal
        lDlg.Show()
    End Sub

    Private Sub xTMMenuTankRunTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuTankRunTime.Click
        If Not My.User.IsAuthenticated Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        Dim lDlg As FrmRealReport
        lDlg = New FrmRealReport
        lDlg.Show()
    End Sub

    Private Sub xTankHistoryView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTankHistoryView.Click
        Dim lDlg As FrmTankHistoryTrendView2

        lDlg = New FrmTankHistoryTrendView2
        lDlg.Show()
    End Sub

    Private Sub xToolBtnSingleHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mModuleMain.mTankView.showOneTankHistoryView()
    End Sub


    Private Sub xToolBtnTableView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xToolBtnTableView.Click
        mModuleMain.mTankView.showTableView()
    End Sub

    Private Sub xMenuTableView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuTableView.Click
        mModuleMain.mTankView.showTableView()
    End Sub

    Private Sub xMenuAlertView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuAlertView.Click
        If mModuleMain.mAlert Is Nothing Then Return

        mModuleMain.mAlert.mUserForceCloseForm = False
        mModuleMain.mAlert.showAlerForm()

    End Sub

    Private Sub xTMMenuAlertSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuAlertSearch.Click
        Dim lDlg As FrmDataAlertSearch
        lDlg = New FrmDataAlertSearch
        lDlg.Show()
    End Sub

    ''' <summary>
    ''' Needs a tank selected in the shared tank view. Its GID is handed to the configuration dialog
    ''' before the dialog is shown.
    ''' </summary>
    Private Sub xTMMenuTankParameter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuTankParameter.Click
        Dim lDlg As DlgTankConfig
        lDlg = New DlgTankConfig()
        If MyHub.mModuleMain.mTankView.mCurrentTank Is Nothing Then
            MsgBox("请选择要设置的罐.", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return
        End If
        ' The selected tank is read when the menu is clicked. A selection changed while the dialog
        ' is open does not affect it.
        lDlg.mTankGID = MyHub.mModuleMain.mTankView.mCurrentTank.mGID

        ' The dialog result is not acted on. Errors while the dialog is shown are logged, and the
        ' dialog is closed in every case.
        Try
            If lDlg.ShowDialog() = DialogResult.OK Then
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("FrmTankMonitorMainFace.xTMMenuTankParameter_Click", ex)
        Finally
            lDlg.Close()
        End Try


    End Sub

    Private Sub xTMOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMOptions.Click
        If (mBase.systemConfigCheckPassword()) Then
            Dim lDlg As FrmOptions
            lDlg = New FrmOptions
            lDlg.ShowDialog()
            lDlg.Close()
        End If
    End Sub

    Private Sub xMenuTankTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuTankTask.Click
        If (My.User.IsAuthenticated) Then
            mModuleMain.mTankTask.manageTask()
        End If
    End Sub

    Private Sub xTMMenuMultiView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuMultiView.Click
        mModuleMain.mTankView.showMultiView()
    End Sub

    Private Sub xTMMenuSingleView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuSingleView.Click
        mModuleMain.mTankView.showSingleView()
    End Sub

    ''' <summary>
    ''' Gauge access opens only when system configuration is complete and this machine is the
    ''' server; otherwise the click does nothing.
    ''' </summary>
    Private Sub xMenuGaugeAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuGaugeAccess.Click
        If mBase.mGlobalProperty.mSystemConfigOK Then
            If mBase.mGlobalProperty.mLocalIsServer Then
                mModuleMain.mTankView.gaugeAccess()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pausing alerts requires a successful password dialog. Only then are the flag and both menu
    ''' check marks changed, which keeps exactly one of Pause and Start checked.
    ''' </summary>
    Private Sub xTMMenuAlertPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuAlertPause.Click
        Dim lDlg As DlgPassword2 = New DlgPassword2

        Try
            If lDlg.ShowDialog(Me) = DialogResult.OK Then
                mModuleMain.mProperty.mAlertPause = True
                xTMMenuAlertPause.Checked = True
                xTMMenuAlertStart.Checked = False
            End If
        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex, "xTMMenuAlertPause_Click")
        Finally
            lDlg.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Resuming alerts needs no password. It clears the pause flag and swaps the check marks back.
    ''' </summary>
    Private Sub xTMMenuAlertStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuAlertStart.Click
        mModuleMain.mProperty.mAlertPause = False
        xTMMenuAlertPause.Checked = False
        xTMMenuAlertStart.Checked = True
    End Sub

    ''' <summary>
    ''' Restart is allowed only on a configured server machine that passes the password check. It
    ''' raises the global restart event before the module restart event.
    ''' </summary>
    Private Sub xTMMenuRestart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuRestart.Click
        If Not mBase.mGlobalProperty.mSystemConfigOK Then
            Return
        End If
        If Not mBase.mGlobalProperty.mLocalIsServer Then
            Return
        End If
        If mBase.systemConfigCheckPassword() Then
            mBase.mGlobalEvent.raiseGlobalEvent(ExtendModuleEnum.tankMonitor, GlobalEventEnum.restartTMModule)
            mBase.mGlobalEvent.raiseModuleRestartEvent(ExtendModuleEnum.tankMonitor, "")
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless a tank is selected in the shared tank view.
    ''' </summary>
    Private Sub xTMHistoryView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMHistoryView.Click
        Dim lDlg As FrmHistoryTable
        If mModuleMain.mTankView.mCurrentTank Is Nothing Then Return
        lDlg = New FrmHistoryTable
        lDlg.Show()
    End Sub

    ''' <summary>
    ''' Assumes init has run, since _Timer2 is created only there.
    ''' </summary>
    Private Sub FrmTankMonitorMainFace_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        _Timer2.Stop()
        _Timer2 = Nothing
    End Sub

    ''' <summary>
    ''' Index 0 is the "all" entry and clears the product filter. Any later index stores the
    ''' selected item as the product name. With no selection (-1), the filter keeps its old value.
    ''' </summary>
    Private Sub xProduct_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xProduct.SelectedIndexChanged
        If xProduct.SelectedIndex = 0 Then
            mModuleMain.mTankView.mTankFileter.mProductName = ""
        ElseIf xProduct.SelectedIndex > 0 Then
            mModuleMain.mTankView.mTankFileter.mProductName = xProduct.SelectedItem
        End If

    End Sub

    Private Sub xProductView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xProductView.Click
        mModuleMain.mTankView.showProductView()
    End Sub

    ''' <summary>
    ''' Index 0 resets the status filter to 0. Later items are ValueObject entries whose theValue
    ''' becomes the filter value. An index of -1 leaves the filter as it was.
    ''' </summary>
    Private Sub xTankStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTankStatus.SelectedIndexChanged
        If xTankStatus.SelectedIndex = 0 Then
            mModuleMain.mTankView.mTankFileter.mTankStatus = 0
        ElseIf xTankStatus.SelectedIndex > 0 Then
            ' Implicit cast: items after index 0 must be ValueObject instances, or this throws.
            Dim lValue As Lorvinix.ShareModule.ValueObject = xTankStatus.SelectedItem
            mModuleMain.mTankView.mTankFileter.mTankStatus = lValue.theValue
        End If
    End Sub

    Private Sub xGroupProduct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xGroupProduct.Click
        mModuleMain.mTankView.showGroupProductView()
    End Sub

    Private Sub xMenuProductView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuProductView.Click
        mModuleMain.mTankView.showProductView()
    End Sub

    Private Sub xMenuGroupProductView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xMenuGroupProductView.Click
        mModuleMain.mTankView.showGroupProductView()
    End Sub

    Private Sub xTMMenuProductTaskReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuProductTaskReport.Click
        If Not My.User.IsAuthenticated Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        Dim lDlg As FrmProductGroupTotal
        lDlg = New FrmProductGroupTotal
        lDlg.Show()
    End Sub

    Private Sub xTMMenuTankCalculator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMMenuTankCalculator.Click
        If Not My.User.IsAuthenticated Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        Dim lDlg As FrmTankCalculator
        lDlg = New FrmTankCalculator
        lDlg.Show()
    End Sub

    Private Sub xTMFlowView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTMFlowView.Click, xTBFlowMonitor.Click
        If Not My.User.IsAuthenticated Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        mModuleMain.mTankView.showFlowMonitorView()
    End Sub

    Private Sub xMenuAlertFilter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles xMenuAlertFilter.Click
        Dim lDlg As FrmAlertFilter = New FrmAlertFilter
        lDlg.ShowDialog()
        lDlg.Dispose()

    End Sub

    ''' <summary>
    ''' Index 0 means all groups and stores Guid.Empty. Later entries are ValueObject(Of Guid), and
    ''' their mValue becomes the group filter. An index of -1 changes nothing.
    ''' </summary>
    Private Sub xCmbTankGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCmbTankGroup.SelectedIndexChanged
        If xCmbTankGroup.SelectedIndex = 0 Then
            mModuleMain.mTankView.mTankFileter.mTankGroupGID = Guid.Empty
        ElseIf xCmbTankGroup.SelectedIndex > 0 Then
            Dim lItem As Lorvinix.ShareModule.ValueObject(Of Guid)
            lItem = xCmbTankGroup.SelectedItem
            mModuleMain.mTankView.mTankFileter.mTankGroupGID = lItem.mValue
        End If
    End Sub

    ''' <summary>
    ''' Opens the gauge access record list as a modeless window with no login or selection check.
    ''' </summary>
    Private Sub xGuageAccessView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xGuageAccessView.Click
        Dim lDlg As FMGaugeAccessRecordset

        lDlg = New FMGaugeAccessRecordset
        lDlg.Show()
    End Sub
End Class

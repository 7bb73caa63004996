' Shows the alert module's alarm list in a grid and lets the user reply to one alarm or to every
' open alarm, silence alarm sounds, and close the window either temporarily or by force. Global
' alarm events are moved onto the UI thread. Each one reloads the grid through updateDate and
' starts or stops the header flash. The _NeedClose flag is shared by every close path: FormClosing
' refuses to close while replies are pending unless the flag is set, so each deliberate close sets
' it before calling Close. checkControl recalculates which buttons are enabled after each load,
' refresh and reply.
Imports DalnoLix.Base
Public Class FrmDataAlert2

#Region "变量"
    ''' <summary>
    ''' Assigned in Load and set to Nothing once a close is allowed to proceed, which detaches every
    ''' Handles _GlobalEvent handler below.
    ''' </summary>
    Private WithEvents _GlobalEvent As GlobalEvent
    ''' <summary>
    ''' The list last bound to the grid; batchReplyAlert collects its targets from it, so it only
    ''' sees alarms as of the last refresh.
    ''' </summary>
    Private mData_Alarms As List(Of DataAlarm)

    ''' <summary>
    ''' When True, FormClosing skips the pending-reply check and lets the window close.
    ''' </summary>
    Private _NeedClose As Boolean = False '窗体是否正在关闭

    ''' <summary>
    ''' Offset from the mouse's screen position to the form's top-left corner, captured on mouse
    ''' down so the grabbed point stays under the cursor while dragging.
    ''' </summary>
    Private _FormOffset As Point
    Private _IsMouseDown As Boolean = False

    ''' <summary>
    ''' Number of flash timer ticks since the flash started; the tick handler stops flashing once
    ''' this passes 60.
    ''' </summary>
    Private pColorFlashCounter As Integer = 0
#End Region

#Region "窗体加载 关闭,数据刷新"

    Private Delegate Sub refreshMeCaller()
    ''' <summary>
    ''' Reloads the grid from getShowAlertList, re-posting itself through BeginInvoke when called
    ''' off the UI thread. Clearing DataSource first makes the grid rebind even if the same list
    ''' object comes back, which raises DataBindingComplete and recolours the rows.
    ''' </summary>
    Private Sub updateDate()
        If Me.InvokeRequired Then
            Dim d As New refreshMeCaller(AddressOf updateDate)
            Me.BeginInvoke(d)
        Else
            Try
                Me.xDataGridView1.DataSource = Nothing

                Me.mData_Alarms = MyHub.mModuleMain.mAlert.getShowAlertList

                Me.xDataGridView1.DataSource = Me.mData_Alarms
            Catch ex As ApplicationException
                MyHub.mBase.mDebugLog.writerError("FrmDataAlert2.updateDate多线程超时", ex)
            End Try

            ' Runs after the bind even if loading failed, so the buttons follow the current alert
            ' state.
            Call Me.checkControl()

        End If
    End Sub

    ''' <summary>
    ''' Returns the DataAlarm bound to the grid's current row, or Nothing when no row is current or
    ''' the row is bound to another type.
    ''' </summary>
    Private ReadOnly Property mCurrentRow() As DataAlarm
        Get
            If Me.xDataGridView1.CurrentRow Is Nothing Then _
                Return Nothing

            If TypeOf Me.xDataGridView1.CurrentRow Is DataGridViewRow Then
                If TypeOf Me.xDataGridView1.CurrentRow.DataBoundItem Is DataAlarm Then
                    Return CType(Me.xDataGridView1.CurrentRow.DataBoundItem, DataAlarm) '返回当前行
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        End Get
    End Property

    Private Sub xButtonReply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonReply.Click
        Me.replyAlert()
        Me.checkControl()
    End Sub

    ''' <summary>
    ''' Replies to the selected alarm. It requires an authenticated user and a selected alarm that
    ''' is not already OK, then takes the reply text from DlgAlertReply and passes the alarm and
    ''' that text to the alert module. Status messages use Me.Tag as the format template, with the
    ''' message filling its placeholder.
    ''' </summary>
    Private Sub replyAlert()
        If Not MyHub.mBase.user.Identity.IsAuthenticated Then Return


        '确定处理报警
        Dim mfrmAlert As DlgAlertReply

        Try
            Dim dr As DataAlarm = Nothing

            Try
                dr = Me.mCurrentRow

                If dr Is Nothing Then
                    Me.xText.Text = String.Format(Me.Tag, "请选择要确认的报警。")
                    Exit Sub
                End If

                ' Alarms already in the OK status are refused, so one alarm cannot be replied to
                ' twice.
                If dr.fStatus = DalnoLix.Contracts.Base.StatusEnum.Estatus_OK Then
                    Me.xText.Text = String.Format(Me.Tag, "当前报警已处理完成,不能重复处理。")
                    Exit Sub
                End If
            Finally
            End Try


            Dim mGid As Guid

            mfrmAlert = New DlgAlertReply
            Try
                If mfrmAlert.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    ' The GUID is captured only for the log entry below.
                    mGid = dr.fGID
                    MyHub.mModuleMain.mAlert.replyAlert(dr, mfrmAlert.mContent)
                    MyHub.mBase.mAppLog.writeLog("处理了报警。" & mGid.ToString, ExtendModuleEnum.enumAlert)
                    ' The status text is cleared only once the alert module reports that no
                    ' replies are outstanding.
                    If MyHub.mModuleMain.mAlert.needReply = False Then
                        Me.xText.Text = String.Format(Me.Tag, "")
                    End If
                End If
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError("FrmDataAlert.replyAlert", ex)
            Finally
                ' The dialog is closed and disposed on every path, including Cancel and
                ' exceptions.
                mfrmAlert.Close()
                mfrmAlert.Dispose()
            End Try
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("FrmDataAlert.replyAlert", ex)
        End Try
    End Sub

    Private Sub FrmDataAlert2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '保存离开时的位置
        Dim mRect = MyHub.mBase.mViewAssistant.getMainFormRect
        MyHub.mBase.mViewAssistant.setMainFormRect(MyHub.mBase.mViewAssistant.mMainFormRect)
    End Sub

    ''' <summary>
    ''' Deliberate closes pass straight through. On a machine that is not a configured server,
    ''' closing is always allowed. Otherwise, closing is cancelled while the alert module still
    ''' needs replies.
    ''' </summary>
    Private Sub FrmDataAlert_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If _NeedClose Then Return

        ' When mProperty is Nothing this step is skipped, and only the needReply check below
        ' decides.
        If MyHub.mModuleMain.mProperty IsNot Nothing AndAlso _NeedClose = False Then
            If (Not MyHub.mBase.mGlobalProperty.mSystemConfigOK) OrElse (Not MyHub.mBase.mGlobalProperty.mLocalIsServer) Then
                _NeedClose = True
            End If
        End If

        '关闭前检查
        If _NeedClose = False AndAlso MyHub.mModuleMain.mAlert.needReply Then
            Me.xText.Text = String.Format(Me.Tag, "还有未处理的报警，无法关闭")
            e.Cancel = True
        End If

        ' Setting the WithEvents field to Nothing unhooks the global event handlers, so a closed
        ' window stops reacting to alarm events.
        If Not e.Cancel Then Me._GlobalEvent = Nothing
    End Sub

    Private Sub FrmDataAlert_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me._GlobalEvent = MyHub.mBase.mGlobalEvent

        ' Clients load alarm data into the alert module before the first bind; a server is not
        ' asked to load here.
        If MyHub.mBase.mGlobalProperty.mLocalIsServer = False Then
            MyHub.mModuleMain.mAlert.loadDataAlert()
        End If

        ' updateDate also calls checkControl, so the buttons are already set once this returns.
        Call updateDate()
        '按权限设置按钮
        Call checkControl()
    End Sub


    ''' <summary>
    ''' Each button's Tag holds the permission key passed to checkPurview. Only on a configured
    ''' server can Stop, Reply and Batch become enabled, and then only while sound is playing or an
    ''' active alarm exists. The two close buttons follow permissions alone. Example: on a client
    ''' with close permission, xBtnClose is enabled and Reply is disabled.
    ''' </summary>
    Private Sub checkControl()
        Dim mClose = MyHub.mBase.user.myUserRight.checkPurview(xBtnClose.Tag.ToString())         '强制关闭
        Dim mTempClose = MyHub.mBase.user.myUserRight.checkPurview(xTempClose.Tag.ToString())         '临时关闭
        Dim mStop As Boolean = MyHub.mBase.user.myUserRight.checkPurview(Me.xStopSound.Tag.ToString())
        Dim mReply As Boolean = MyHub.mBase.user.myUserRight.checkPurview(Me.xButtonReply.Tag.ToString())
        Dim mBatchAccess As Boolean = MyHub.mBase.user.myUserRight.checkPurview(Me.xBatchAccess.Tag.ToString())

        If MyHub.mBase.mGlobalProperty.mLocalIsServer AndAlso MyHub.mBase.mGlobalProperty.mSystemConfigOK() Then
            Me.xBtnClose.Enabled = mClose
            Me.xTempClose.Enabled = mTempClose
            Me.xStopSound.Enabled = mStop AndAlso MyHub.mModuleMain.mAlert.mSoundPlaying
            Me.xButtonReply.Enabled = mReply AndAlso MyHub.mModuleMain.mAlert.haveActiveAlert
            Me.xBatchAccess.Enabled = mBatchAccess AndAlso MyHub.mModuleMain.mAlert.haveActiveAlert
        Else
            Me.xBtnClose.Enabled = mClose
            Me.xTempClose.Enabled = mTempClose
            Me.xStopSound.Enabled = False
            Me.xButtonReply.Enabled = False
            Me.xBatchAccess.Enabled = False
        End If
    End Sub

    Private Sub xDataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles xDataGridView1.DataBindingComplete
        ' Handles only reset, add and change notifications. Each row gets a status text, turns
        ' blue when OK or red otherwise, and gets a set-value cell.
        If e.ListChangedType = System.ComponentModel.ListChangedType.Reset OrElse e.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded OrElse e.ListChangedType = System.ComponentModel.ListChangedType.ItemChanged Then
            Dim mrow As DataGridViewRow
            Dim dr As DataAlarm
            For Each mrow In xDataGridView1.Rows
                If TypeOf mrow.DataBoundItem Is DataAlarm Then
                    dr = mrow.DataBoundItem
                    mrow.Cells(Me.xColumnStatusText.Index).Value = DalnoLix.Entity.EnumProvider.getAlertStateText(dr.fStatus)
                    If dr.fStatus = DalnoLix.Contracts.Base.StatusEnum.Estatus_OK Then
                        mrow.DefaultCellStyle.ForeColor = Color.Blue
                    Else
                        mrow.DefaultCellStyle.ForeColor = Color.Red
                    End If

                    ' For user-defined alarm classes, the threshold fAlertValue of the base alarm
                    ' whose GUID equals fBaseGID is shown. SingleOrDefault throws if two base
                    ' alarms share that GUID. Every other row gets an empty cell.
                    If dr.fClassGID = TankAlert.mUserDefindClassGID AndAlso MyHub.mModuleMain.mAlert IsNot Nothing Then
                        Dim mAlert = MyHub.mModuleMain.mAlert.mBase_Alarms.SingleOrDefault(Function(p1) p1.fGID = dr.fBaseGID)
                        If mAlert IsNot Nothing Then
                            mrow.Cells(Me.xColumnSetValue.Index).Value = mAlert.fAlertValue
                        Else
                            mrow.Cells(Me.xColumnSetValue.Index).Value = String.Empty
                        End If
                    Else
                        mrow.Cells(Me.xColumnSetValue.Index).Value = String.Empty
                    End If
                End If


            Next
        End If
    End Sub

    ''' <summary>
    ''' Performs the same status-text and colour pass as DataBindingComplete, but leaves the
    ''' set-value column untouched.
    ''' </summary>
    Private Sub setColor()
        Dim mrow As DataGridViewRow
        Dim dr As DataAlarm
        For Each mrow In xDataGridView1.Rows
            If TypeOf mrow.DataBoundItem Is DataAlarm Then
                dr = mrow.DataBoundItem
                mrow.Cells(Me.xColumnStatusText.Index).Value = DalnoLix.Entity.EnumProvider.getAlertStateText(dr.fStatus)
                If dr.fStatus = DalnoLix.Contracts.Base.StatusEnum.Estatus_OK Then
                    mrow.DefaultCellStyle.ForeColor = Color.Blue
                Else
                    mrow.DefaultCellStyle.ForeColor = Color.Red
                End If
            End If
        Next
    End Sub

#End Region

#Region "处理全局事件或 IHandlerService接口"

    Private Delegate Sub _GlobalEvent_eGlobalEventCaller(ByVal e As BusyEventArgs)
    ''' <summary>
    ''' A Finished busy status closes the window. _NeedClose is set first so FormClosing does not
    ''' block the close over pending replies.
    ''' </summary>
    Private Sub _GlobalEvent_eGlobalEvent(ByVal e As BusyEventArgs) Handles _GlobalEvent.eBusyStatus
        If Me.InvokeRequired Then
            Dim d As New _GlobalEvent_eGlobalEventCaller(AddressOf _GlobalEvent_eGlobalEvent)
            Me.BeginInvoke(d, New Object() {e})
        Else
            If e.mBusyStatus = BusyStatusEnum.enumBusyStatus_Finished Then
                _NeedClose = True
                Me.Close()
            End If
        End If
    End Sub
    Private Delegate Sub _GlobalEvent_eNewAlertCaller(ByVal sender As Object, ByVal e As AlertEventArgs)
    Private Sub _GlobalEvent_eNewAlert(ByVal sender As Object, ByVal e As AlertEventArgs) Handles _GlobalEvent.eNewAlert
        ' New alarms are ignored while the window is hidden or disposed. Otherwise the grid is
        ' reloaded and the flash restarts from a zero count.
        If Me.Visible Then
            If Me.IsDisposed Then Return
            If Me.InvokeRequired Then
                Dim d As New _GlobalEvent_eNewAlertCaller(AddressOf _GlobalEvent_eNewAlert)
                Me.BeginInvoke(d, New Object() {sender, e})
            Else
                Call updateDate()
                startFlash()

            End If
        End If
    End Sub
    Private Delegate Sub _GlobalEvent_eRemoveAlertCaller(ByVal sender As Object, ByVal e As AlertEventArgs)
    ''' <summary>
    ''' After a removal the grid is reloaded, and the flash stops only if no unresolved alarm
    ''' remains.
    ''' </summary>
    Private Sub _GlobalEvent_eRemoveAlert(ByVal sender As Object, ByVal e As AlertEventArgs) Handles _GlobalEvent.eRemoveAlert
        If Me.Visible Then
            If Me.IsDisposed Then Return
            If Me.InvokeRequired Then
                Dim d As New _GlobalEvent_eRemoveAlertCaller(AddressOf _GlobalEvent_eRemoveAlert)
                Me.BeginInvoke(d, New Object() {sender, e})
            Else
                Call updateDate()
                tryStopFlash()
            End If
        End If
    End Sub

    Private Delegate Sub _GlobalEvent_eUpdateAlertCaller(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Handled like a removal: reload, then stop flashing only when every alarm is OK.
    ''' </summary>
    Private Sub _GlobalEvent_eUpdateAlert(ByVal sender As Object, ByVal e As System.EventArgs) Handles _GlobalEvent.eUpdateAlert
        If Me.Visible Then
            If Me.IsDisposed Then Return
            If Me.InvokeRequired Then
                Dim d As New _GlobalEvent_eUpdateAlertCaller(AddressOf _GlobalEvent_eUpdateAlert)
                Me.BeginInvoke(d, New Object() {sender, e})
            Else
                Call updateDate()
                tryStopFlash()
            End If
        End If
    End Sub


#End Region

    ''' <summary>
    ''' Double-click replies only on a configured server; replyAlert still checks authentication and
    ''' the selection.
    ''' </summary>
    Private Sub xDataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles xDataGridView1.DoubleClick
        If MyHub.mBase.mGlobalProperty.mSystemConfigOK = False Then Return
        If MyHub.mBase.mGlobalProperty.mLocalIsServer = False Then Return
        Me.replyAlert()
    End Sub

    '点击关闭按钮，强制关闭窗体
    Private Sub xBtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xBtnClose.Click
        ' On an unconfigured machine or a client, the window closes at once with no confirmation
        ' and without setting mUserForceCloseForm.
        If (Not MyHub.mBase.mGlobalProperty.mSystemConfigOK) OrElse (Not MyHub.mBase.mGlobalProperty.mLocalIsServer) Then
            _NeedClose = True
            Me.Close()
            Return
        End If


        ' The close is confirmed either by password or by a Yes/No prompt. Either way,
        ' mUserForceCloseForm is set on the alert module; the prompt describes this as keeping the
        ' window away until it is opened manually.
        If MyHub.mModuleMain.mProperty.mCoerceCloseAlertNeedPassword Then
            Dim mPasswordFrm As New DlgPassword2
            mPasswordFrm.showInfo("强制关闭报警窗体，需要输入密码，关闭以后，只有手动打开才会再次显示报警窗体。")

            Try
                If mPasswordFrm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    _NeedClose = True
                    MyHub.mModuleMain.mAlert.mUserForceCloseForm = True
                    Me.Close()
                    ' Close runs FormClosing synchronously; because _NeedClose is already set, the
                    ' close goes through before this log line.
                    MyHub.mBase.mAppLog.writeLog("强制关闭了报警窗体。", ExtendModuleEnum.enumAlert)
                End If
            Catch ex As Exception
            Finally
                mPasswordFrm.Close()
                mPasswordFrm.Dispose()
            End Try
        Else
            If MsgBox("确定要关闭报警窗体吗？,强制关闭报警窗体以后，只有手动打开才会再次显示报警窗体。", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.Yes Then
                _NeedClose = True
                MyHub.mModuleMain.mAlert.mUserForceCloseForm = True
                Me.Close()
                MyHub.mBase.mAppLog.writeLog("强制关闭了报警窗体。", ExtendModuleEnum.enumAlert)
            End If
            Return
        End If
    End Sub


    '权限发生变化，刷新按钮状态
    Private Delegate Sub _GlobalEvent_globalStatusChangeCaller(ByVal sender As Object, ByVal e As GlobalStatusChangedEventArgs)
    ''' <summary>
    ''' If the tank farm is gone, the window closes. A user-right change recalculates every button;
    ''' any other status change only ties the force-close button to whether the user is
    ''' authenticated.
    ''' </summary>
    Private Sub _GlobalEvent_globalStatusChange(ByVal sender As Object, ByVal e As GlobalStatusChangedEventArgs) Handles _GlobalEvent.globalStatusChange
        If Me.InvokeRequired Then
            Dim d As New _GlobalEvent_globalStatusChangeCaller(AddressOf _GlobalEvent_globalStatusChange)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            If MyHub.mModuleMain.mTankFarm Is Nothing Then
                _NeedClose = True
                Me.Close()
                Return
            Else
                If e.mGlobalStatus = GlobalStatuChangedEmum.enumUserRightChanged Then
                    Call Me.checkControl()
                Else
                    Me.xBtnClose.Enabled = MyHub.mBase.user.Identity.IsAuthenticated
                End If
            End If
        End If
    End Sub



#Region "消音"

    ''' <summary>
    ''' Disables the button and shows the busy caption, and DoEvents lets that repaint before
    ''' stopAllSound runs. xTimerCloseSound then polls until the sound has stopped and restores the
    ''' button.
    ''' </summary>
    Private Sub xStopSound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xStopSound.Click
        Me.xStopSound.Enabled = False
        Me.xStopSound.Text = "正在消音"
        Application.DoEvents()
        MyHub.mModuleMain.mAlert.stopAllSound()
        Me.xTimerCloseSound.Start()
    End Sub
#End Region

#Region "拖动"
    ''' <summary>
    ''' Adds the stored offset to the cursor. Example: form at (100,100) and mouse down at (150,120)
    ''' give an offset of (-50,-20); moving the mouse to (200,200) puts the form at (150,180).
    ''' </summary>
    Private Sub Frm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xPanel1.MouseMove, xText.MouseMove
        If _IsMouseDown Then
            Dim mouseP As Point = MousePosition
            mouseP.Offset(_FormOffset)
            Me.Location = mouseP
        End If
    End Sub
    Private Sub Frm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xPanel1.MouseUp, xText.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me._IsMouseDown = False
        End If
    End Sub
    Private Sub Frm_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xPanel1.MouseDown, xText.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _FormOffset = New Point(Me.Location.X - MousePosition.X, Me.Location.Y - MousePosition.Y)
            _IsMouseDown = True
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the header panel or text toggles between maximized and normal size.
    ''' </summary>
    Private Sub xPanel1_DBClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles xPanel1.DoubleClick, xText.DoubleClick

        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
        Else
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

#End Region

#Region "批处理"
    ''' <summary>
    ''' The tank farm is suspended during the batch, and comeback sits in Finally, so it resumes
    ''' even if the batch throws.
    ''' </summary>
    Private Sub xBatchAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xBatchAccess.Click
        If MyHub.mModuleMain.mAlert.haveActiveAlert = False Then Return

        If MsgBox("确认要处理全部报警吗？", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.Yes Then
            MyHub.mModuleMain.mTankFarm.suspend()
            Try
                Me.batchReplyAlert()
                Me.checkControl()
            Finally
                MyHub.mModuleMain.mTankFarm.comeback()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Asks once for the reply text; Cancel returns before any busy notification. Every non-OK
    ''' alarm in mData_Alarms then receives that same text in a single replyBatchAlert call. The
    ''' busy start and end notifications bracket the work, and End is raised in Finally on every
    ''' path after start.
    ''' </summary>
    Private Sub batchReplyAlert()
        If Not MyHub.mBase.user.Identity.IsAuthenticated Then Return

        '确定处理报警
        Dim dr As DataAlarm
        Dim mContent As String = String.Empty
        Dim mfrmAlert = New DlgAlertReply
        Try
            If mfrmAlert.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                mContent = mfrmAlert.mContent
            Else
                Return
            End If
        Finally
            mfrmAlert.Close()
            mfrmAlert.Dispose()
        End Try


        Dim _Alert_list As New List(Of DataAlarm)
        Try
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.enumBusyStatus_start, "批处理报警开始")
            Try

                MyHub.mBase.mGlobalEvent.raiseGlobalMessageEvent(EnumGlobalMessageShowType.Status_Destop, "收集要批处理的报警...", DalnoLix.Entity.EnumMessageStatus.Level_Info)
                For Each dr In Me.mData_Alarms
                    If dr.fStatus <> DalnoLix.Contracts.Base.StatusEnum.Estatus_OK Then
                        _Alert_list.Add(dr)
                    End If
                Next
            Finally
            End Try

            ' An empty batch posts an error-level status message and returns; the outer Finally
            ' still raises busy End.
            If _Alert_list.Count = 0 Then
                MyHub.mBase.mGlobalEvent.raiseGlobalMessageEvent(EnumGlobalMessageShowType.Status_Destop, "没有要批处理的报警，退出...", DalnoLix.Entity.EnumMessageStatus.Level_Error)
                Return
            Else
                MyHub.mModuleMain.mAlert.replyBatchAlert(_Alert_list, mContent)
                MyHub.mBase.mAppLog.writeLog("批处理报警。", ExtendModuleEnum.enumAlert)
                If MyHub.mModuleMain.mAlert.needReply = False Then
                    Me.xText.Text = String.Format(Me.Tag, "")
                End If
            End If

        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("FrmDataAlert2.batchReplyAlert", ex)
        Finally
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.enumBusyStatus_End, "")
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Restores the Stop Sound button only once the alert module reports that no sound is playing;
    ''' until then the timer keeps polling.
    ''' </summary>
    Private Sub xTimerCloseSound_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTimerCloseSound.Tick
        If MyHub.mModuleMain.mAlert.mSoundPlaying = False Then
            Me.xStopSound.Enabled = True
            Me.xStopSound.Text = "消音"
            Me.xTimerCloseSound.Stop()
        End If
    End Sub

#Region "临时关闭"
    ''' <summary>
    ''' A temporary close sets _NeedClose but, unlike a force close, leaves mUserForceCloseForm
    ''' alone; the prompt says a new alarm reopens the window.
    ''' </summary>
    Private Sub xTempClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTempClose.Click
        If (Not MyHub.mBase.mGlobalProperty.mSystemConfigOK) OrElse (Not MyHub.mBase.mGlobalProperty.mLocalIsServer) Then
            _NeedClose = True
            Me.Close()
            Return
        End If


        If MsgBox("确定要临时关闭报警窗体吗？产生新报警时，本窗体会再次自动打开。", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.Yes Then
            _NeedClose = True
            Me.Close()
            MyHub.mBase.mAppLog.writeLog("临时关闭了报警窗体。", ExtendModuleEnum.enumAlert)
        End If
    End Sub
#End Region

#Region "DataGridViewTraceError"
    ''' <summary>
    ''' Logs the grid's data error and then rethrows it rather than letting the grid suppress it.
    ''' </summary>
    Private Sub xDataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles xDataGridView1.DataError
        MyHub.mBase.mDebugLog.writerError(Me, e.Exception)
        Throw e.Exception
    End Sub
#End Region

#Region "闪烁"
    ''' <summary>
    ''' Resetting the counter gives every new alarm a full flash cycle, even if a flash is already
    ''' running.
    ''' </summary>
    Private Sub startFlash()
        Me.pColorFlashCounter = 0
        Me.xTimerShowAlert.Start()
    End Sub

    ''' <summary>
    ''' Keeps flashing while any alarm from getAlarmDataList is not OK; a Nothing list counts as no
    ''' open alarms. Otherwise the flash stops and the panel returns to maroon.
    ''' </summary>
    Private Sub tryStopFlash()
        Dim mAlarmList As List(Of DataAlarm) = MyHub.mModuleMain.mAlert.getAlarmDataList
        If mAlarmList IsNot Nothing Then
            If mAlarmList.Any(Function(p) p.fStatus <> DalnoLix.Contracts.Base.StatusEnum.Estatus_OK) Then
                Return
            End If
        End If
        Me.pColorFlashCounter = 0
        Me.xTimerShowAlert.Stop()
        Me.xPanel1.BackColor = Color.Maroon
    End Sub


    Private Sub xTimerShowAlert_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles xTimerShowAlert.Disposed

    End Sub

    ''' <summary>
    ''' Each tick swaps the panel between maroon and black and increments the counter. The counter
    ''' reaches 61 after 61 ticks, so the 62nd tick sees it above 60, stops the timer and leaves the
    ''' panel maroon.
    ''' </summary>
    Private Sub xTimerShowAlert_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTimerShowAlert.Tick
        If Me.pColorFlashCounter > 60 Then
            Me.pColorFlashCounter = 0
            Me.xTimerShowAlert.Stop()
            Me.xPanel1.BackColor = Color.Maroon
        Else
            Me.pColorFlashCounter = Me.pColorFlashCounter + 1
            If Me.xPanel1.BackColor = Color.Maroon Then
                Me.xPanel1.BackColor = Color.Black
            Else
                Me.xPanel1.BackColor = Color.Maroon
            End If
        End If
    End Sub
#End Region
End Class

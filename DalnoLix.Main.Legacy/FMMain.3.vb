' Event and helper code for the main MDI window. It toggles login, opens modal base-data dialogs
' only when a user is logged in, and reacts to application-wide events raised through
' _GlobalEvent. Each of those handlers first hands itself to the UI thread, then updates ribbon
' captions, menus, the help strip, the status labels and the communication indicators. Load
' assigns _GlobalEvent, attaches the PropertyChanged handler and fills the communication panel,
' and only then raises the user-right and app-load-end events that this class also handles.
' Help-strip messages are cleared after a timeout by a background thread, and the shared counter
' mHelpVersion makes sure only the newest message gets cleared.
Imports System.ComponentModel
Imports System.Threading
Imports DalnoLix.Entity
Imports Lorvinix.Helpers
Imports DalnoLix.ShareModuleV104
Imports DevComponents.DotNetBar
Imports Lorvinix.ShareModuleV103

Partial Public Class FMMain
    Inherits OfficeForm
    Implements IMDIForm

#Region "事件"

    ''' <summary>
    ''' Acts as a toggle. A logged-in user is logged out with False, otherwise the login flow runs.
    ''' Refresh repaints the button so a caption changed during login or logout appears at once.
    ''' </summary>
    Private Sub xBtnLogin2_Click(sender As Object, e As EventArgs) Handles xBtnLogin2.Click
        If MyHub.mBase.mUserManager.isLogin Then
            MyHub.mBase.mUserManager.Logout(False)
        Else
            MyHub.mBase.userLogin()
        End If
        xBtnLogin2.Refresh()
    End Sub

    Private Sub mnu2Exit_Click(sender As Object, e As EventArgs) Handles mnu2Exit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Like the base-data menus below, this does nothing but show a message unless a user is logged
    ''' in.
    ''' </summary>
    Private Sub mnuSystemMyOption_Click(sender As Object, e As EventArgs) Handles mnuSystemMyOption.Click
        If Not MyHub.mBase.mUserManager.isLogin Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If

        Dim dlg As New FrmOptions
        dlg.ShowDialog(Me)
        dlg.Close()
    End Sub

    Private Sub mnu2Provider_Click(sender As Object, e As EventArgs) Handles mnu2Provider.Click
        If Not MyHub.mBase.mUserManager.isLogin Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If

        Dim dlg As New FrmProvider
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub mnu2Client_Click(sender As Object, e As EventArgs) Handles mnu2Client.Click
        If Not MyHub.mBase.mUserManager.isLogin Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If

        Dim dlg As New FrmCustomer
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub mnu2Car_Click(sender As Object, e As EventArgs) Handles mnu2Car.Click
        If Not MyHub.mBase.mUserManager.isLogin Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If

        Dim dlg As New FrmCarBase
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub MenuItemTrain_Click(sender As Object, e As EventArgs) Handles MenuItemTrain.Click
        If Not MyHub.mBase.mUserManager.isLogin Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If

        Dim dlg As New FrmTrainBase
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub mnu2Ship_Click(sender As Object, e As EventArgs) Handles mnu2Ship.Click
        If Not MyHub.mBase.mUserManager.isLogin Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If

        Dim dlg As New FrmShipBase
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Same login/logout toggle as xBtnLogin2, but for the ribbon login button.
    ''' </summary>
    Private Sub xBtnLogin_Click(sender As Object, e As EventArgs) Handles xBtnLogin.Click
        If MyHub.mBase.mUserManager.isLogin Then
            MyHub.mBase.mUserManager.Logout(False)
        Else
            MyHub.mBase.userLogin()
        End If
        xBtnLogin.Refresh()
    End Sub

    Private Sub xShowMainForm_Click(sender As Object, e As EventArgs)
        WindowState = FormWindowState.Maximized
    End Sub

    Private Sub xToolStripMenuItemExit_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub


    ''' <summary>
    ''' The switch's Boolean value is used directly as the caption bar's visibility. showMainInfo
    ''' also sets this visibility from mShowUserTitle, so whichever runs last wins.
    ''' </summary>
    Private Sub xSwitchCaption_ValueChanged(sender As Object, e As EventArgs) Handles xSwitchCaption.ValueChanged
        xRibbonBarCaption.Visible = xSwitchCaption.Value
    End Sub

    ''' <summary>
    ''' A run-mode change re-evaluates menu visibility and rights. CheckMenu marshals itself to the
    ''' UI thread.
    ''' </summary>
    Private Sub _GlobalEvent_eRunModeChanged() Handles _GlobalEvent.eRunModeChanged
        CheckMenu()
    End Sub

    ''' <summary>
    ''' Setting mSystemAutoClose before Close makes MDIForm1_FormClosing return at once, skipping
    ''' the veto, login, exit-right, confirmation and password checks.
    ''' </summary>
    Private Sub _GlobalEvent_eForceClose(sender As Object, e As EventArgs) Handles _GlobalEvent.eForceCloseApp
        ' Re-posts this same handler with the same arguments onto the UI thread. The else branch
        ' then runs there.
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf _GlobalEvent_eForceClose)
            BeginInvoke(d, sender, e)
        Else
            GlobalManager.mSystemAutoClose = True
            Me.Close()
        End If
    End Sub

    Private Sub _GlobalEvent_eUserRightChange(sender As Object, e As EventArgs) Handles _GlobalEvent.eUserRightChange
        ' The check happens before marshalling, so events that arrive while the form is hidden or
        ' disposed are dropped rather than posted.
        If Visible = False OrElse IsDisposed Then Return

        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf _GlobalEvent_eUserRightChange)
            BeginInvoke(d, sender, e)
        Else
            ' When logged in, the ribbon button shows the user name and exposes its sub-items, and
            ' the password-change menu appears. When logged out, all of this is reversed.
            If MyHub.mBase.mUserManager.isLogin Then
                xBtnLogin.Text = MyHub.mBase.mUserName
                xBtnLogin2.Text = "用户已登录"
                mnuFileModifyPassword.Visible = True
                xBtnLogin.ShowSubItems = True
            Else
                xBtnLogin.Text = "未登录"
                xBtnLogin2.Text = "用户未登录"
                mnuFileModifyPassword.Visible = False
                xBtnLogin.ShowSubItems = False
            End If
            ' Captions are refreshed first, then menus, so visibility and rights reflect the new
            ' user.
            showMainInfo()
            CheckMenu()
        End If

    End Sub

    Private Sub _GlobalEvent_eAppLoadEnd(sender As Object, e As EventArgs) Handles _GlobalEvent.eAppLoadEnd
        If Me.IsDisposed OrElse Not Me.Visible Then Return

        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf _GlobalEvent_eAppLoadEnd)
            BeginInvoke(d, sender, e)
        Else
            ' The authorization text is shown in white when the software is authorized and in red
            ' otherwise.
            labValid.Text = MyHub.mBase.mSNControler.mAuthorizationInfo
            labValid.ForeColor = IIf(MyHub.mBase.mSNControler.mSoftAuthorization, Color.White, Color.Red)
            xLabelSystem.Text = "系统已就绪"
        End If
    End Sub

    ''' <summary>
    ''' Attached to mGlobalProperty.PropertyChanged in FrmMain_Load. Any property change redraws the
    ''' main captions through showMainInfo.
    ''' </summary>
    Private Sub globalPropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
        If Me.Visible = False OrElse Me.IsDisposed Then Return
        If Me.InvokeRequired Then
            Dim d As New System.ComponentModel.PropertyChangedEventHandler(AddressOf globalPropertyChanged)
            BeginInvoke(d, sender, e)
        Else
            showMainInfo()
        End If
    End Sub
#End Region
#Region "内部函数"

    ''' <summary>
    ''' Items are only ever hidden here, never re-shown. A later call after the state changes back
    ''' leaves them hidden.
    ''' </summary>
    Private Sub CheckMenu()
        If InvokeRequired Then
            BeginInvoke(New Action(AddressOf CheckMenu))
            Return
        End If
        ' Backup and history clearing are offered only on the database server.
        If MyHub.mBase.isDBServer = False Then
            menuDBBack.Visible = False
            xSysClearHistory.Visible = False
        End If

        ' A machine that is not the local server loses the communication view and every base-data
        ' menu.
        If MyHub.mBase.mLocalIsServer = False Then
            xMenuCommView.Visible = False

            mnu2GoodsInfo.Visible = False
            xMenuTankGroup.Visible = False
            mnu2Tank.Visible = False
            mnu2Dept.Visible = False
            mnu2Operator.Visible = False

            mnu2Provider.Visible = False
            mnu2Client.Visible = False
            mnu2Car.Visible = False
            MenuItemTrain.Visible = False
            mnu2Ship.Visible = False
        End If

        ' Per-item rights are applied after the role-based hiding above.
        checkMDIFormRight()

        Me.xRibbonControl.Refresh()
    End Sub

    ''' <summary>
    ''' Walks the ribbon items through callRibbonAction with disableIfNoRight and state True. Any
    ''' exception is logged and returned as a fail result instead of being thrown.
    ''' </summary>
    Private Function checkMDIFormRight() As SuccessFailResult
        Try
            callRibbonAction(AddressOf disableIfNoRight, True, False)
            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex)
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Callback for one ribbon item. A null item or null state yields the do-nothing result.
    ''' Otherwise the state is converted to Boolean and the user manager decides whether the item is
    ''' disabled.
    ''' </summary>
    Private Function disableIfNoRight(pBaseItem As BaseItem, pState As Object) As SuccessFailResult
        If pBaseItem Is Nothing OrElse pState Is Nothing Then Return SuccessFailResult.mDoNothingResult
        Dim tDisabled As Boolean = CBool(pState)
        MyHub.mBase.mUserManager.disableIfNoRight(pBaseItem, tDisabled)
        Return SuccessFailResult.mSuccessResult
    End Function

#End Region

    ''' <summary>
    ''' The timeout is given in seconds and converted to milliseconds. For example, 15 becomes 15000
    ''' for ToastNotification.Show.
    ''' </summary>
    Protected Sub showNotificationInternal(pMessage As String,
                             pImage As Image,
                             pTimeout As Integer,
                             pGlowColor As eToastGlowColor,
                             pPostion As eToastPosition)
        ToastNotification.Show(Me, pMessage, _
                               pImage, _
                               pTimeout * 1000, _
                               pGlowColor, _
                               pPostion)
    End Sub

    ''' <summary>
    ''' Can be called from worker threads, because it re-posts itself to the UI thread with the same
    ''' message and type.
    ''' </summary>
    Public Sub showNotification(pMessage As String, pType As EMMessageStatus) Implements IMDIForm.showNotification
        If Me.InvokeRequired Then
            BeginInvoke(New Action(Of String, EMMessageStatus)(AddressOf Me.showNotification), pMessage, pType)
            Return
        End If

        ' Defaults are the owner icon, 15 seconds, no glow and bottom-right placement. Debug,
        ' Notice, Print, Question, Input and Login keep these defaults.
        Dim tImage As Image = My.Resources.rOwner_24
        Dim tTimeOut As Integer = 15
        Dim tGlow As eToastGlowColor = eToastGlowColor.None
        Dim tLocation As eToastPosition = eToastPosition.BottomRight

        Select Case pType
            Case EMMessageStatus.Debug,
                 EMMessageStatus.Notice
            ' Warning and Alert get the red glow, the alert icon and a 30-second timeout. Failed
            ' (orange) and Success (green) change only the icon and glow, so they keep the
            ' 15-second timeout.
            Case EMMessageStatus.Warning,
                 EMMessageStatus.Alert
                tImage = My.Resources.rAlert_48
                tGlow = eToastGlowColor.Red
                tTimeOut = 30
            Case EMMessageStatus.Failed
                tImage = My.Resources.rFail_48
                tGlow = eToastGlowColor.Orange
            Case EMMessageStatus.Success
                tImage = My.Resources.rSuccess_48
                tGlow = eToastGlowColor.Green

            Case EMMessageStatus.Print
            Case EMMessageStatus.Question
            Case EMMessageStatus.Input
            Case EMMessageStatus.Login
        End Select

        showNotificationInternal(pMessage, tImage, tTimeOut, tGlow, tLocation)
    End Sub

    ''' <summary>
    ''' Delegate with the handler's signature, so BeginInvoke can re-post the handler with its
    ''' arguments.
    ''' </summary>
    Private Delegate Sub _GlobalEvent_globalMessageShowCaller(ByVal sender As Object, ByVal e As GlobalMessageEventArgs)
    Private Sub _GlobalEvent_globalMessageShow(sender As Object, e As GlobalMessageEventArgs) Handles _GlobalEvent.globalMessageShow
        If Visible = False OrElse IsDisposed Then Return
        If InvokeRequired AndAlso Thread.CurrentThread.IsAlive Then
            Dim d As New _GlobalEvent_globalMessageShowCaller(AddressOf _GlobalEvent_globalMessageShow)
            BeginInvoke(d, sender, e)
        Else
            ' There are three display targets. RibbonBarHelp goes to the help strip through
            ' showHelp, MsgBox shows a modal box, and TitleBar writes to the system label. On the
            ' help strip, Print, Debug and the other statuses not listed show nothing.
            If e.mShowLocation = EMGlobalMessageShowLocation.RibbonBarHelp Then
                Select Case e.mMessageStatus
                    Case EMMessageStatus.Warning
                        showHelp(e.myValue.ToString(), e.mMessageStatus)

                    Case EMMessageStatus.Alert, _
                        EMMessageStatus.Failed
                        showHelp(e.myValue.ToString(), e.mMessageStatus)

                    Case EMMessageStatus.Notice, _
                         EMMessageStatus.Success
                        showHelp(e.myValue.ToString(), e.mMessageStatus)

                    Case EMMessageStatus.Print

                End Select


            ElseIf e.mShowLocation = EMGlobalMessageShowLocation.MsgBox Then
                MsgBox(e.myValue.ToString(), MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)


            ElseIf e.mShowLocation = EMGlobalMessageShowLocation.TitleBar Then
                ' On the title bar, Warning, Alert and Failed turn the label red, while Notice and
                ' Success turn it black. Other statuses keep the previous colour, but the text is
                ' replaced in every case.
                Select Case e.mMessageStatus
                    Case EMMessageStatus.Warning
                        xLabelSystem.ForeColor = Color.Red

                    Case EMMessageStatus.Alert, _
                        EMMessageStatus.Failed
                        xLabelSystem.ForeColor = Color.Red

                    Case EMMessageStatus.Notice, _
                         EMMessageStatus.Success
                        xLabelSystem.ForeColor = Color.Black

                    Case EMMessageStatus.Print

                End Select

                xLabelSystem.Text = e.myValue.ToString()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Uses the same status mapping as showNotification, but with 16px help icons and no glow.
    ''' Warning and Alert stay for 30 seconds, the rest for 15.
    ''' </summary>
    Private Sub showHelp(pMessage As String, pType As EMMessageStatus)
        Dim tImage As Image = My.Resources.rOwner_24
        Dim tTimeOut As Integer = 15
        Select Case pType
            Case EMMessageStatus.Debug,
                 EMMessageStatus.Notice
            Case EMMessageStatus.Warning,
                 EMMessageStatus.Alert
                tImage = My.Resources.rHelpAlert_16px
                tTimeOut = 30
            Case EMMessageStatus.Failed
                tImage = My.Resources.rHelpFail_16px
            Case EMMessageStatus.Success
                tImage = My.Resources.rHelpSuccess_16px

            Case EMMessageStatus.Print
            Case EMMessageStatus.Question
            Case EMMessageStatus.Input
            Case EMMessageStatus.Login
        End Select

        showHelpInternal(pMessage, tImage, tTimeOut)
    End Sub

    ''' <summary>
    ''' Incremented for every help message. A pending delayClear thread compares its stored value
    ''' with this counter, so an older timer never erases a newer message.
    ''' </summary>
    Private mHelpVersion As Integer

    ''' <summary>
    ''' Example: message A gets version 1 with 15 seconds, and message B arrives 5 seconds later
    ''' with version 2 and 15 seconds. A's thread wakes at 15 seconds, sees 1 ≠ 2 and returns. B's
    ''' thread clears the strip at 20 seconds.
    ''' </summary>
    Protected Sub showHelpInternal(pMessage As String, pImage As Image, pTimeout As Integer)
        xHelp.Text = pMessage
        xHelp.Image = pImage
        Dim tVersion As Integer = Interlocked.Increment(mHelpVersion)

        ' With a zero or negative timeout the message stays until the next help message. The
        ' version was still incremented, so every earlier pending timer is cancelled.
        If pTimeout <= 0 Then Return
        ' Runs as a background thread, so a sleeping timer does not keep the process alive at
        ' exit.
        Dim th As New Thread(AddressOf delayClear)
        th.IsBackground = True
        ' The state is packed as an Integer array of milliseconds and version, which delayClear
        ' unpacks in that order.
        th.Start(New Integer() {pTimeout * 1000, tVersion})
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Any exception is caught and ignored, so it never escapes the
    ''' thread.
    ''' </summary>
    Private Sub delayClear(pState As Object)
        Try
            Dim tArgs As Integer() = CType(pState, Integer())
            Dim tTimeout As Integer = tArgs(0)
            If tTimeout <= 0 Then Return
            Thread.Sleep(tTimeout)
            ' VolatileRead gets the latest counter value written by Interlocked on the UI thread.
            If tArgs(1) <> Thread.VolatileRead(mHelpVersion) Then Return
            clearHelp()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Called from the timer thread, so it re-posts itself to the UI thread. If the form is hidden
    ''' or disposed by then, it does nothing.
    ''' </summary>
    Private Sub clearHelp()
        If Visible = False OrElse IsDisposed Then Return
        If InvokeRequired And Thread.CurrentThread.IsAlive Then
            BeginInvoke(New Action(AddressOf clearHelp))
            Return
        End If
        xHelp.Text = String.Empty
        xHelp.Image = Nothing
    End Sub

    Private Delegate Sub _GlobalEvent_globalStatusChangeCaller(ByVal sender As Object, ByVal e As GlobalStatusChangedEventArgs)
    ''' <summary>
    ''' Unlike the other handlers, this one marshals with synchronous Invoke, so the raising thread
    ''' waits until the label is updated.
    ''' </summary>
    Private Sub _GlobalEvent_globalStatusChange(sender As Object, e As GlobalStatusChangedEventArgs) Handles _GlobalEvent.globalStatusChange
        If Visible = False OrElse IsDisposed Then Return
        If InvokeRequired And Thread.CurrentThread.IsAlive Then
            Dim d As New _GlobalEvent_globalStatusChangeCaller(AddressOf _GlobalEvent_globalStatusChange)
            Invoke(d, sender, e)
            Return
        End If

        ' A failed authorization shows red and an authorized one shows white. Busy info replaces
        ' only the text and keeps the current colour.
        If e.mGlobalStatus = GlobalStatuChangedEmum.startAuthorizationFailed Then
            labValid.Text = MyHub.mBase.mSNControler.mAuthorizationInfo
            labValid.ForeColor = Color.Red
        ElseIf e.mGlobalStatus = GlobalStatuChangedEmum.startAuthorized Then
            labValid.Text = MyHub.mBase.mSNControler.mAuthorizationInfo
            labValid.ForeColor = Color.White

        ElseIf e.mGlobalStatus = GlobalStatuChangedEmum.ShowBusyInfo Then
            labValid.Text = e.myValue.ToString
        End If
    End Sub

#Region "主窗体的一些信息"
    ''' <summary>
    ''' 显示主窗体的信息
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub showMainInfo()
        ' This runs on every property and right change, so the EndsWith check keeps the client
        ' suffix from being appended more than once.
        If MyHub.mBase.mLocalIsServer = False Then
            If Not Me.Text.EndsWith("客户端") Then Me.Text = Me.Text + "客户端"
        End If

        ' The warehouse name becomes the caption, and both the caption bar and the label follow
        ' mShowUserTitle.
        xUserCaption.Text = String.Format("{0}", MyHub.mBase.mGlobalProperty.mWarehouseName)
        xRibbonBarCaption.Visible = MyHub.mBase.mGlobalProperty.mShowUserTitle
        xUserCaption.Visible = MyHub.mBase.mGlobalProperty.mShowUserTitle

        ' The provider menu is passed to the serial-number controller together with
        ' ExtendModuleEnum.FMDepartment, which may hide it.
        MyHub.mBase.mSNControler.hideIfNoAuthorization(mnu2Provider, ExtendModuleEnum.FMDepartment)

    End Sub
#End Region
#Region "通信窗口"
    ''' <summary>
    ''' 加载通信配置，显示通信信息图标
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub loadCommConfig()
        ' On a non-server machine the panel is hidden and also removed from the status bar.
        If MyHub.mBase.mLocalIsServer = False Then
            xCommPanel.Visible = False
            xBarStatus.Controls.Remove(xCommPanel)
        Else
            Using dbDA As New Config_CommunicationDA
                Dim tList As List(Of Config_Communication) = dbDA.loadAllCommData
                If tList IsNot Nothing AndAlso tList.Count > 0 Then
                    ' Designer items are cleared only when at least one configuration was loaded.
                    ' An empty or null list leaves the panel as it was.
                    xCommPanel.Items.Clear()
                    For Each tCommConfig In tList
                        ' Paused and assistant channels get no indicator, so their events are
                        ' later ignored by the Contains checks.
                        If tCommConfig.fPause Then Continue For
                        If tCommConfig.fIsAssistant Then Continue For

                        ' Each item is keyed by the channel GID string, which the communication
                        ' handlers use for lookup. The panel grows by 80 pixels per item, so three
                        ' channels add 240.
                        Dim tItem As New CommunicationInfoItem(tCommConfig.mGID.ToString, tCommConfig.fName)
                        xCommPanel.Items.Add(tItem)
                        xCommPanel.Width += 80
                    Next
                End If
            End Using
        End If
        xBarStatus.Refresh()
    End Sub

    ''' <summary>
    ''' The argument is validated before marshalling. Events for channels without an indicator are
    ''' ignored on the UI thread.
    ''' </summary>
    Private Sub _GlobalEvent_eCommMessage(sender As Object, e As CommIOEventArgs) Handles _GlobalEvent.eCommIO
        If Visible = False OrElse IsDisposed Then Return
        If e Is Nothing Then Return
        If e.mCommConfig Is Nothing Then Return

        If Me.InvokeRequired Then
            Dim d As New CommIOEventHandler(AddressOf _GlobalEvent_eCommMessage)
            BeginInvoke(d, sender, e)
        Else
            If xCommPanel.Items.Contains(e.mCommConfig.mGID.ToString) Then

                Dim tItem As CommunicationInfoItem = xCommPanel.Items(e.mCommConfig.mGID.ToString)
                ' Out, in and failed messages each flash their own state. Any other message class
                ' leaves the item unchanged.
                If e.mCommMessageClass = ModShareDefind.EMCommMessageClass.commOut Then
                    tItem.showOut()
                ElseIf e.mCommMessageClass = ModShareDefind.EMCommMessageClass.commIn Then
                    tItem.showIn()
                ElseIf e.mCommMessageClass = ModShareDefind.EMCommMessageClass.commFailed Then
                    tItem.showFail()
                End If
            End If
        End If

    End Sub

    Private Sub _GlobalEvent_eCommConnectChanged(sender As Object, e As CommConnectChangedArgs) Handles _GlobalEvent.eCommConnectChanged
        If Visible = False OrElse IsDisposed Then Return
        If Me.InvokeRequired Then
            Dim d As New EventHandler(Of CommConnectChangedArgs)(AddressOf _GlobalEvent_eCommConnectChanged)
            BeginInvoke(d, sender, e)
        Else
            ' Only channels shown in the panel react, switching between the connected and
            ' disconnected display.
            If xCommPanel.Items.Contains(e.mGID.ToString) Then
                Dim tItem As CommunicationInfoItem = xCommPanel.Items(e.mGID.ToString)
                If e.mConnected Then
                    tItem.showConnect()
                Else
                    tItem.showDisconnect()
                End If
            End If
        End If
    End Sub
#End Region


    ''' <summary>
    ''' Order matters here. _GlobalEvent must be assigned before the events are raised, because the
    ''' Handles clauses attach only once it is set. Events raised earlier are not received by this
    ''' form.
    ''' </summary>
    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.fUserWork, "显示系统主界面...")
            ' Borderless and maximized, so the ribbon fills the screen.
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Me.WindowState = FormWindowState.Maximized
            Me.Text = My.Application.Info.ProductName
            _GlobalEvent = MyHub.mBase.mGlobalEvent
            showMainInfo()
            loadCommConfig()
            setCaptionText(My.Application.Info.Title)

            AddHandler MyHub.mBase.mGlobalProperty.PropertyChanged, AddressOf globalPropertyChanged

            ' Raised after the handlers are attached, so the login captions, menus and
            ' authorization label can be set by this class's own handlers.
            MyHub.mBase.mGlobalEvent.raiseEventUserRightChange()
            MyHub.mBase.mUserManager.raiseEventRightChange()

            MyHub.mBase.mGlobalEvent.raiseEventAppLoadEnd(Me)

            ' The communication check timer starts only after the panel has been filled.
            xTimerCheckComm.Enabled = True

            ' Only with a valid system configuration does the module setting
            ' mMDIFormMessageDefaultShow (default False) matter. False makes the left dock bar
            ' auto-hide.
            If MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
                Dim tIsShowForm As Boolean = MyHub.mBase.mAppSetting.getModuleSettingValue(ExtendModuleEnum.FMMAIN, "mMDIFormMessageDefaultShow", False)
                If tIsShowForm = False Then
                    xDockBarLeft.AutoHide = True
                End If
            End If

        Catch ex As AlertException
            ' An AlertException shows its message and closes the form, and a CancelException
            ' closes it silently. Any other exception is not caught here.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Me.Close()
        Catch ex As CancelException
            Me.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Checks run in a fixed order. The startup or auto-close flags skip everything. Next comes the
    ''' systemCanClose veto. Unless it is a quick end or restart, the user must then be logged in,
    ''' hold the exit right and confirm. The password dialog comes last.
    ''' </summary>
    Private Sub MDIForm1_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If GlobalManager.mSystemBegin Then Return
        If GlobalManager.mSystemAutoClose Then Return

        Dim tResult As OKCancelResult = GlobalManager.systemCanClose()
        If tResult.mResult <> EMOKCancel.mOK Then

            MsgBox(tResult.mInfo, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            eventArgs.Cancel = True
            Return
        End If

        If MyHub.mBase.mQuickEnd = False AndAlso MyHub.mBase.mRestartFlag = False Then
            If MyHub.mBase.mUserManager.isLogin = False Then
                MsgBox("您当前没有登陆，不能退出系统。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
                eventArgs.Cancel = True
                Return
            End If

            ' The exit menu's Tag holds the purview code checked against the user's rights.
            If MyHub.mBase.mUserManager.mRightManager.checkPurview(CStr(mnu2Exit.Tag)) = False Then
                MsgBox("您没有可以退出程序的授权，无法退出程序。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                eventArgs.Cancel = True
                Return
            End If

            If MsgBox("是否需要退出系统?", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                eventArgs.Cancel = True
                Return
            End If
        End If

        ' This check sits outside the quick-end and restart condition, so the password is required
        ' even then.
        If GlobalManager.needPassword Then
            Using dlg As New DlgPassword2()
                If dlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    eventArgs.Cancel = True
                    Return
                End If
            End Using
        End If
    End Sub


End Class

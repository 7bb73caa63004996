' Implements the main MDI window's behaviour: the login-gated data menus, the login toggle,
' message routing, the load and close lifecycle, and hosting of MDI children. Messages arrive
' through showMessage or the globalMessageShow event. They are moved onto the UI thread, recorded,
' and sent to the status bar, a toast, or both, according to the location flags. FrmMain_Load
' hooks the global event source and raises the user-right events in a fixed order. Closing passes
' through MDIForm1_FormClosing's gates and then through FmMain_FormClosed, which tears down under
' the halt lock and then restarts or exits the application. showMDIChildren decides whether a form
' is docked as a maximized MDI child or shown as a separate window.
Imports DalnoLix.Contracts

Partial Public Class FMMain
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements Contracts.Main.IHostMainUI
    Implements Contracts.Main.IMDIForm
    Implements DalnoLix.Contracts.Main.V1.IHostMainV1

#Region "Local Variable"
    ''' <summary>
    ''' Becomes True only at the very end of a successful FrmMain_Load; any exception during load
    ''' leaves it False.
    ''' </summary>
    Private _load As Boolean = False
    ''' <summary>
    ''' Starts as a do-nothing result; initMyControls marks it successful and returns that same
    ''' instance.
    ''' </summary>
    Public mInitResult As Lorvinix.ShareModule.SuccessFailResult = Lorvinix.ShareModule.SuccessFailResult.createDoNothing()
    ''' <summary>
    ''' Set to mSuccess or mFail by FrmMain_Load, so it stays do-nothing until the Load event has
    ''' run.
    ''' </summary>
    Public mLoadResult As Global.Lorvinix.ShareModule.SuccessFailResult = Lorvinix.ShareModule.SuccessFailResult.createDoNothing

    ''' <summary>
    ''' These three fields are written together by the UI-thread branch of showMessage, so they
    ''' always describe the same most recent message.
    ''' </summary>
    Private _lastMessage As String = String.Empty
    Private _lastShowLocation As DalnoLix.Contracts.Base.EMGlobalMessageShowLocation = Contracts.Base.EMGlobalMessageShowLocation.None
    Private _lastShowTime As Date = Date.MinValue
    ''' <summary>
    ''' disposeMyControls clears this collection and then sets it to Nothing, so it must not be used
    ''' after teardown.
    ''' </summary>
    Private _addInBars As New ObjectModel.Collection(Of DevComponents.DotNetBar.RibbonBar)
    Private _barContainerCache As New Dictionary(Of String, Generic.List(Of DevComponents.DotNetBar.BaseItem))
    Private _myGID As Guid = New Guid("{DC7C3855-EFEF-41A4-9758-25764E706F58}")
    Private _LabelHelpKeyGID As Guid = Guid.NewGuid
#End Region

#Region "System Main Menu"


    ''' <summary>
    ''' Each data menu handler here follows the same pattern: refuse with a message when no user is
    ''' logged in, show the dialog modally with this form as owner, then dispose it once ShowDialog
    ''' returns.
    ''' </summary>
    Private Sub mnu2Provider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2Provider.Click
        If Not MyHub.mBase.mUserManager.isLogin Then
            MsgBox(My.Resources.rsNeedLogin, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Exit Sub
        End If
        Dim z As New FrmProvider
        z.ShowDialog(Me)

        z.Dispose()
    End Sub


    Private Sub mnu2Client_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2Client.Click
        If Not MyHub.mBase.mUserManager.isLogin Then
            MsgBox(My.Resources.rsNeedLogin, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Exit Sub
        End If
        Dim nForm As New FrmCustomer
        nForm.ShowDialog(Me)

        nForm.Dispose()
    End Sub


    Private Sub mnu2Car_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2Car.Click
        If Not MyHub.mBase.mUserManager.isLogin Then
            MsgBox(My.Resources.rsNeedLogin, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Exit Sub
        End If
        Dim z As New FrmCarBase
        z.ShowDialog(Me)

        z.Dispose()
    End Sub

    Private Sub MenuItemTrain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemTrain.Click
        If Not MyHub.mBase.mUserManager.isLogin Then
            MsgBox(My.Resources.rsNeedLogin, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Exit Sub
        End If
        Dim z As New FrmTrainBase
        z.ShowDialog(Me)

        z.Dispose()
    End Sub

    Private Sub mnu2Ship_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2Ship.Click
        If Not MyHub.mBase.mUserManager.isLogin Then
            MsgBox(My.Resources.rsNeedLogin, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Exit Sub
        End If
        Dim z As New FrmShipBase
        z.ShowDialog(Me)

        z.Dispose()
    End Sub

#End Region

    ''' <summary>
    ''' Toggles the session: logs out with False when a user is logged in, otherwise starts the
    ''' login flow owned by this form. The button is repainted afterwards in either case.
    ''' </summary>
    Private Sub xBtnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xBtnLogin.Click
        If mBase.mUserManager.isLogin Then
            mBase.mUserManager.logout(False)
        Else
            mBase.userLogin(Me)
        End If
        xBtnLogin.Refresh()
    End Sub

    Private Sub xShowMainForm_Click(sender As System.Object, e As System.EventArgs)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    End Sub

    Private Sub xToolStripMenuItemExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The switch's Value is used directly as the visibility of the caption ribbon bar.
    ''' </summary>
    Private Sub xSwitchCaption_ValueChanged(sender As System.Object, e As System.EventArgs) Handles xSwitchCaption.ValueChanged
        xRibbonBarCaption.Visible = xSwitchCaption.Value
    End Sub

    ''' <summary>
    ''' Can be called from any thread. Off the UI thread it queues itself with BeginInvoke and
    ''' returns at once, without waiting for display. The queued call runs the Else branch on the UI
    ''' thread. Calls are dropped once the form is disposed or the halt flag is set, which stops
    ''' messages during shutdown.
    ''' </summary>
    Public Sub showMessage(pMessage As String, pShowLocation As DalnoLix.Contracts.Base.EMGlobalMessageShowLocation, pMessageStatus As DalnoLix.Contracts.Base.EMMessageStatus, pTimeoutMS As Integer) Implements DalnoLix.Contracts.Main.IMDIForm.showMessage

        If Me.IsDisposed OrElse mBase.mHalt = True Then Exit Sub
        If Me.InvokeRequired AndAlso Threading.Thread.CurrentThread.IsAlive Then
            Dim z As New System.Action(Of String, Contracts.Base.EMGlobalMessageShowLocation, Contracts.Base.EMMessageStatus, Integer)(AddressOf showMessage)
            Me.BeginInvoke(z, New Object() {pMessage, pShowLocation, pMessageStatus, pTimeoutMS})
        Else
            _lastMessage = pMessage
            _lastShowLocation = pShowLocation
            _lastShowTime = Date.Now

            ' The location is a flag set tested bitwise, so one call can reach several targets.
            ' For example, StatusBar combined with ToastNotification gives both a status message
            ' and a toast. Either status-bar flag alone is enough for the first target.
            If (pShowLocation And Contracts.Base.EMGlobalMessageShowLocation.MainFormStatusBar) > 0 OrElse (pShowLocation And Contracts.Base.EMGlobalMessageShowLocation.StatusBar) > 0 Then
                showStatus2Message(pMessage, pMessageStatus, pTimeoutMS)
            End If

            If (pShowLocation And Contracts.Base.EMGlobalMessageShowLocation.ToastNotification) > 0 Then
                showNotification(pMessage, pMessageStatus)
            End If
        End If
    End Sub

    ''' <summary>
    ''' pTimeout is in seconds and is multiplied by 1000 for ToastNotification.Show; for example, 15
    ''' becomes 15000 ms.
    ''' </summary>
    Protected Sub showNotificationInternal(pMessage As String, pImage As Image, pTimeout As Integer, pGlowColor As DevComponents.DotNetBar.eToastGlowColor, pPostion As DevComponents.DotNetBar.eToastPosition)
        DevComponents.DotNetBar.ToastNotification.Show(Me, pMessage, pImage, pTimeout * 1000, pGlowColor, pPostion)
    End Sub

    ''' <summary>
    ''' Chooses the toast look from the status and marshals to the UI thread with BeginInvoke when
    ''' needed. Defaults are the owner icon, no glow, 15 seconds and bottom-right. Warning and
    ''' HighLight get the alert image, a red glow and 30 seconds. Fail gets orange and Success gets
    ''' green, both keeping 15 seconds. Error, Critical, Debug and Trace have empty cases, so they
    ''' keep the defaults.
    ''' </summary>
    Public Sub showNotification(pMessage As String, pType As DalnoLix.Contracts.Base.EMMessageStatus)
        If Me.InvokeRequired Then
            Dim z As New System.Action(Of String, Contracts.Base.EMMessageStatus)(AddressOf showNotification)
            Me.BeginInvoke(z, New Object() {pMessage, pType})
            Exit Sub
        End If

        Dim myImage As Image = My.Resources.rOwner_24

        Dim myTimeout As Integer = 15
        Dim myGlowColor As DevComponents.DotNetBar.eToastGlowColor = DevComponents.DotNetBar.eToastGlowColor.None
        Dim myPosition As DevComponents.DotNetBar.eToastPosition = DevComponents.DotNetBar.eToastPosition.BottomRight

        Select Case pType
            Case Contracts.Base.EMMessageStatus.Default, Contracts.Base.EMMessageStatus.Information
            Case Contracts.Base.EMMessageStatus.Warning, Contracts.Base.EMMessageStatus.HighLight
                myImage = My.Resources.rAlert_48
                myGlowColor = DevComponents.DotNetBar.eToastGlowColor.Red
                myTimeout = 30
            Case Contracts.Base.EMMessageStatus.Fail
                myImage = My.Resources.rFail_48
                myGlowColor = DevComponents.DotNetBar.eToastGlowColor.Orange
            Case Contracts.Base.EMMessageStatus.Success
                myImage = My.Resources.rSuccess_48
                myGlowColor = DevComponents.DotNetBar.eToastGlowColor.Green

            Case Contracts.Base.EMMessageStatus.Error
            Case Contracts.Base.EMMessageStatus.Critical
            Case Contracts.Base.EMMessageStatus.Debug
            Case Contracts.Base.EMMessageStatus.Trace
        End Select

        showNotificationInternal(pMessage, myImage, myTimeout, myGlowColor, myPosition)
    End Sub

    ''' <summary>
    ''' Handler for the global message event. It is ignored while the form is hidden or disposed,
    ''' converts the payload with ToString, and always passes a 30000 ms timeout.
    ''' </summary>
    Private Sub _GlobalEvent_globalMessageShow(sender As Object, e As GlobalMessageEventArgs) Handles _GlobalEvent.globalMessageShow
        If Not Me.Visible OrElse Me.IsDisposed Then Exit Sub
        showMessage(e.myValue.ToString, e.mShowLocation, e.mMessageStatus, 30000)
    End Sub

    ''' <summary>
    ''' The load order matters here. Assigning _GlobalEvent wires its Handles clauses, so global
    ''' messages start arriving only from that point. The right events are raised as changing,
    ''' change, then changed, before app-load-completed is announced. Any failure marks mLoadResult
    ''' as failed and closes the form. An AlertException or other exception also shows its message,
    ''' while a CancelException closes without a message.
    ''' </summary>
    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            mBase.mGlobalEvent.raiseBusyInfo(Entity.ModShareDefind.BusyStatusEnum.System, My.Resources.rsShowMainForm)

            _GlobalEvent = mBase.mGlobalEvent


            showMainInfo()

            loadCommConfig()
            AddHandler mBase.mGlobalProperty.PropertyChanged, AddressOf globalPropertyChanged

            mBase.mGlobalEvent.raiseEventUserRightChanging()
            mBase.mUserManager.raiseEventRightChange()

            mBase.mGlobalEvent.raiseEventUserRightChanged()

            mBase.mGlobalEvent.raiseEventAppLoadCompleted(Me)

            xTimerCheckComm.Enabled = True

            loadSize()

            bindEvent()
            saveDefault()

            Application.DoEvents()
            Me.Refresh()

            _load = True
            mLoadResult = Lorvinix.ShareModule.SuccessFailResult.mSuccess

        Catch ex As Entity.AlertException
            mLoadResult = Lorvinix.ShareModule.SuccessFailResult.mFail
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Me.Close()
            Exit Sub
        Catch ex As Entity.CancelException
            mLoadResult = Lorvinix.ShareModule.SuccessFailResult.mFail
            Me.Close()
            Exit Sub
        Catch ex As Exception
            mLoadResult = Lorvinix.ShareModule.SuccessFailResult.mFail
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Me.Close()
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Records the help label's fore color as it stands after load into _LabelHelpForeColor.
    ''' </summary>
    Private Sub saveDefault()
        _LabelHelpForeColor = xHelp.ForeColor
    End Sub

#Region " MDI Events "

    ''' <summary>
    ''' Closing gate. It first copies the force-close flag to GlobalManager and marks the base as
    ''' closing. A system-begin or forced close skips every check. Otherwise systemCanClose must
    ''' return OK. Unless a quick end or restart is in progress, the user must be logged in, hold
    ''' the exit right, and confirm. Each refusal cancels the close and resets mCloseing to False.
    ''' The window size is saved only when the close goes ahead.
    ''' </summary>
    Private Sub MDIForm1_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Not MyHub.mBase Is Nothing Then
            GlobalManager.mSystemForceClose = MyHub.mBase.mSystemForceClose
            MyHub.mBase.mCloseing = True
        End If

        If GlobalManager.mSystemBegin Then Exit Sub
        If GlobalManager.mSystemForceClose Then Exit Sub

        Dim k = GlobalManager.systemCanClose()
        If k.mResult <> Lorvinix.Contracts.Share.EMOKCancel.resultOK Then
            MsgBox(k.mInfo, MsgBoxStyle.OkOnly, mBase.appTitle)
            eventArgs.Cancel = True
            MyHub.mBase.mCloseing = False
            Exit Sub
        End If

        If Not mBase.mQuickEnd AndAlso Not mBase.mRestartFlag Then
            If Not mBase.mUserManager.isLogin Then
                MsgBox(My.Resources.rNeedLoginForExitApp, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                eventArgs.Cancel = True
                MyHub.mBase.mCloseing = False
                Exit Sub
            End If

            ' The exit right is checked against the Tag of the exit menu item, so that Tag holds
            ' the purview key.
            If Not mBase.mUserManager.mRightManager.checkPurview(MyHub.mMainForm.mnu2Exit.Tag) Then
                MsgBox(My.Resources.rNoAuthorExitApp, MsgBoxStyle.OkOnly, mBase.appTitle)
                eventArgs.Cancel = True
                mBase.mCloseing = False
                Exit Sub
            End If
            If MsgBox(My.Resources.rConfirmExitApp, MsgBoxStyle.YesNo, mBase.appTitle) = MsgBoxResult.No Then
                eventArgs.Cancel = True
                mBase.mCloseing = False
                Exit Sub
            End If
        End If

        ' The password prompt runs even for quick-end and restart closes. Any result other than OK
        ' cancels the close, and Using disposes the dialog on every path.
        If GlobalManager.needPassword Then
            Using z As New DlgPassword2
                z.mDisableOnlyOneCheck = True
                If z.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    eventArgs.Cancel = True
                    MyHub.mBase.mCloseing = False
                    Exit Sub
                End If
            End Using
        End If

        saveSize()

    End Sub

    ''' <summary>
    ''' If Windows is already shutting down it does nothing; otherwise it ends the process with code
    ''' 0. An ArgumentException is shown and the process ends with code 1.
    ''' </summary>
    Private Sub checkSystemExit()
        Try
            If Environment.HasShutdownStarted Then
            Else
                Environment.Exit(0)
            End If
        Catch exp As ArgumentException
            MessageBox.Show(exp.Message, "Error",
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Environment.Exit(1)
        End Try
    End Sub

    ''' <summary>
    ''' The restart flag is read first because MyHub.disposeHub runs later in this method.
    ''' checkSystemExit in the Finally block runs whether teardown succeeded or threw.
    ''' </summary>
    Private Sub FmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dim mRestart = MyHub.mBase.mRestartFlag

        Try

            ' Setting the WithEvents field to Nothing detaches the globalMessageShow handler
            ' before teardown begins.
            _GlobalEvent = Nothing
            breakEvent()
            If Not mBase.mGlobalProperty Is Nothing Then
                RemoveHandler mBase.mGlobalProperty.PropertyChanged, AddressOf globalPropertyChanged
            End If

            mBase.mGlobalEvent.raiseBusyInfo(Entity.ModShareDefind.BusyStatusEnum.Start, My.Resources.rInfoSystemStartExit)

            xTimerCheckComm.Enabled = False
            xTimerShowTime.Enabled = False

            ' The halt lock is held across system close and control disposal, and the Finally
            ' block releases it even if one of those steps throws. While it is held, showMessage
            ' also ignores incoming messages through mHalt.
            Try
                mBase.applyHaltLock(True, 0)
                GlobalManager.systemClose()
                disposeMyControls()
                diposeMe()
            Finally
                mBase.releaseHaltLock(True)
            End Try

            MyHub.disposeHub()


            If mRestart Then
                Application.Restart()
            Else
                Application.Exit()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            checkSystemExit()
        End Try

    End Sub

    ''' <summary>
    ''' Drops the form's reference to the local variable save proxy.
    ''' </summary>
    Private Sub diposeMe()
        _LocalVarSaveProxy = Nothing
    End Sub

    ''' <summary>
    ''' Falls back to Environment.Exit with code 0 if Application.Exit throws.
    ''' </summary>
    Private Sub destoryApp()
        Try
            Application.Exit()
        Catch ex As Exception
            Environment.Exit(0)
        End Try
    End Sub

    ''' <summary>
    ''' Exposes the protected CreateHandle so callers can force the window handle to exist.
    ''' InvokeRequired, Invoke and BeginInvoke on this form depend on that handle.
    ''' </summary>
    Public Sub createFormHandle()
        MyBase.CreateHandle()
    End Sub

#End Region

    ''' <summary>
    ''' A double-click restores a minimized or hidden window as maximized and activated; otherwise
    ''' it minimizes the window.
    ''' </summary>
    Private Sub xNotifyIcon1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If (Me.WindowState = FormWindowState.Minimized) OrElse Not Me.Visible Then

            Me.WindowState = FormWindowState.Maximized
            Me.Visible = True
            Me.Activate()
        Else
            Me.WindowState = FormWindowState.Minimized
        End If
    End Sub

    ''' <summary>
    ''' Unlike showMessage, this uses synchronous Invoke, so a background caller waits until the
    ''' child is shown. A form that is already a child is simply re-activated. In multi-view mode
    ''' only the first form, when no children exist, is docked as an MDI child; later ones open as
    ''' separate windows without an icon. Outside multi-view every form is docked.
    ''' </summary>
    Public Sub showMDIChildren(pChildren As Windows.Forms.Form) Implements Contracts.Main.IMDIForm.showMDIChildren, DalnoLix.IMDIForm.showMDIChildren
        If pChildren Is Nothing Then Exit Sub

        If Me.InvokeRequired Then
            Dim z As New System.Action(Of Windows.Forms.Form)(AddressOf showMDIChildren)
            Me.Invoke(z, New Object() {pChildren})
        Else
            Me.SuspendLayout()
            If Me.MdiChildren.Contains(pChildren) Then
                showMDIChildrenInner(pChildren)
                Me.ResumeLayout()
            Else
                If mBase.mGlobalProperty.mMultiView Then
                    If Me.MdiChildren.Length <= 0 Then
                        showMDIChildrenInner(pChildren)
                    Else
                        pChildren.ShowIcon = False
                        pChildren.Show()
                    End If
                Else
                    showMDIChildrenInner(pChildren)
                End If
                Me.ResumeLayout()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Attaches the form as an MDI child with no icon, maximizes it, and makes it the active child.
    ''' Both branches mark the result OK. If an exception occurs before that, the error is logged
    ''' and shown, and the Finally block disposes the child.
    ''' </summary>
    Private Sub showMDIChildrenInner(pChildren As Windows.Forms.Form)
        Dim aResult As Lorvinix.ShareModule.OKCancelResult = Lorvinix.ShareModule.OKCancelResult.createUnknow
        Try
            If pChildren Is Nothing Then Exit Sub
            If Not Me.MdiChildren.Contains(pChildren) Then
                pChildren.ShowIcon = False
                pChildren.MdiParent = Me
                aResult.setOK()
            Else
                'Already Have.
                aResult.setOK()
            End If

            If aResult.isOK AndAlso Not pChildren.IsDisposed Then
                If pChildren.WindowState <> FormWindowState.Maximized Then
                    pChildren.WindowState = FormWindowState.Maximized
                End If
                Me.ActivateMdiChild(pChildren)
            End If

        Catch ex As Exception
            mBase.createExceptionResultAndLogAndMsgbox("{9C8F0AA2-56B8-4A43-B08A-F125FB8D743A}", ex, "showMDIChildrenInner")
        Finally
            If Not aResult.isOK Then
                pChildren.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Gives interface callers this form instance itself.
    ''' </summary>
    Public Function getForm() As Windows.Forms.Form Implements Contracts.Main.IMDIForm.getForm, DalnoLix.IMDIForm.getForm
        Return Me
    End Function

    ''' <summary>
    ''' Runs on the UI thread with a blocking Invoke and hides the bottom dock bar when it has no
    ''' items.
    ''' </summary>
    Public Sub resizeDockControl() Implements Contracts.Main.IMDIForm.resizeDockControl, DalnoLix.IMDIForm.resizeDockControl
        If Me.InvokeRequired Then
            Dim z As New System.Action(AddressOf resizeDockControl)
            Me.Invoke(z)
        Else
            If xDockBarLeft.Items.Count = 0 Then
            End If
            If xDockBarBottom.Items.Count = 0 Then
                xDockBarBottom.Hide()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Places the form on the screen under the mouse cursor, sized to that screen's working area,
    ''' then makes it borderless and maximized. It applies the shared fonts and registers each
    ''' UserControl already inside the left dock bar through addLeftDockControl with an empty
    ''' string. Exceptions are returned as a failed result instead of being thrown.
    ''' </summary>
    Public Function initMyControls() As Lorvinix.ShareModule.SuccessFailResult Implements Contracts.Main.V1.IHostMainV1.initMyControls
        Try

            Me.SuspendLayout()

            Me.StartPosition = FormStartPosition.Manual
            Dim currentScreen As System.Windows.Forms.Screen = Screen.FromPoint(Cursor.Position)
            Me.Bounds = currentScreen.WorkingArea

            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Me.WindowState = FormWindowState.Maximized

            xBarStatus.Font = mBase.mMyFont.mStatusFont
            xRibbonControl.Font = mBase.mMyFont.mIconTitleFont

            xLabCaption.Font = mBase.mMyFont.mBigCaptionFont

            For Each zBar As Windows.Forms.Control In xDockBarLeft.Controls
                If TypeOf zBar Is Windows.Forms.UserControl Then
                    addLeftDockControl(zBar, "")
                End If
            Next

            setAutoSize(True)

            Me.ResumeLayout(False)

            Return mInitResult.setSuccess
        Catch ex As Exception
            Return Lorvinix.ShareModule.SuccessFailResult.createResultByException(ex)
        End Try
    End Function


    ''' <summary>
    ''' Walks the items backwards because RemoveAt shifts later indices. With three items, it
    ''' removes indices 2, 1 and then 0. For dock containers, the hosted control is disposed and
    ''' detached before the item itself is disposed and removed.
    ''' </summary>
    Private Sub disposeMyControls()
        If xDockBarLeft Is Nothing OrElse xDockBarLeft.Items.Count = 0 Then Exit Sub
        For zI = xDockBarLeft.Items.Count - 1 To 0 Step -1
            Dim z = xDockBarLeft.Items(zI)
            If TypeOf z Is DevComponents.DotNetBar.DockContainerItem Then
                Dim zDock = CType(z, DevComponents.DotNetBar.DockContainerItem)
                If Not zDock Is Nothing AndAlso Not zDock.Control Is Nothing Then
                    zDock.Control.Dispose()
                    zDock.Control = Nothing
                End If
            End If
            z.Dispose()
            xDockBarLeft.Items.RemoveAt(zI)
        Next
        xDockBarLeft.Hide()
        If _addInBars IsNot Nothing Then _addInBars.Clear()

        _addInBars = Nothing

    End Sub

    ''' <summary>
    ''' Clears TopMost on every tick in which it is set.
    ''' </summary>
    Private Sub xTimerCheckComm_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTimerCheckComm.Tick
        If TopMost Then TopMost = False
    End Sub

    Private Sub xLabCaption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xLabCaption.Click

    End Sub

    ''' <summary>
    ''' Re-shows the active child when the tab changes; because it is already a child, it is
    ''' maximized and activated again.
    ''' </summary>
    Private Sub TabStrip1_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles TabStrip1.SelectedTabChanged
        If Not Me.ActiveMdiChild Is Nothing Then
            showMDIChildren(Me.ActiveMdiChild)
        End If
    End Sub

    Private Sub FMMain_Closed(sender As Object, e As System.EventArgs) Handles Me.Closed

    End Sub

    ''' <summary>
    ''' Builds ribbon tabs and status items from a UI definition. A Nothing definition returns a
    ''' do-nothing result that carries a formatted message. The default tab and each listed tab are
    ''' built only when they hold at least one ribbon bar. Each sub-result is added through
    ''' addTrueOrNothingSubItem and merged by collectSubItemsResult, while an exception becomes a
    ''' failed result.
    ''' </summary>
    Private Function createMainUIFormDefine(pDefine As Lorvinix.WinForm.DotNetBarHelper.UICreateDefine) As Lorvinix.ShareModule.SuccessFailResult
        If pDefine Is Nothing Then
            Return Lorvinix.ShareModule.SuccessFailResult.createDoNothing(String.Format(My.Resources.rCanotEmptyWithCode, "pDefine", "{E3CC146B-5C94-4CD1-84FE-C4AA43CA060B}"))
        End If
        Dim myResult = Lorvinix.ShareModule.SuccessFailResult.createDoNothing()
        Try

            If Not pDefine.mDefaultRibbonTab Is Nothing Then
                If Not pDefine.mDefaultRibbonTab.mRibbonBar Is Nothing AndAlso pDefine.mDefaultRibbonTab.mRibbonBar.Count > 0 Then
                    myResult.addTrueOrNothingSubItem(createRibbonTabFromDefine(pDefine, pDefine.mDefaultRibbonTab))
                End If
            End If

            If Not pDefine.mRibbonTabList Is Nothing AndAlso pDefine.mRibbonTabList.Count > 0 Then
                For Each z In pDefine.mRibbonTabList
                    If Not z.mRibbonBar Is Nothing AndAlso z.mRibbonBar.Count > 0 Then
                        myResult.addTrueOrNothingSubItem(createRibbonTabFromDefine(pDefine, z))
                    End If
                Next
            End If

            If Not pDefine.mStatusBar Is Nothing AndAlso pDefine.mStatusBar.mBaseItem.Count > 0 Then
                For Each zItem In pDefine.mStatusBar.mBaseItem
                    myResult.addTrueOrNothingSubItem(createStatusControlFromDefind(pDefine, zItem))
                Next
                ' Recalculates the status bar layout once, after all status items have been added.
                xBarStatus.RecalcSize()
            End If

            Return myResult.collectSubItemsResult()
        Catch ex As Exception
            Return Lorvinix.ShareModule.SuccessFailResult.createExceptionFail("{69B53BF4-BC5D-42C4-9CDA-5586355319E6}", "createMainUIFormDefine", ex)
        End Try
    End Function


    ''' <summary>
    ''' Only the designer setup runs here; sizing, fonts and dock controls are applied later by
    ''' initMyControls, and event wiring is done by FrmMain_Load.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


End Class

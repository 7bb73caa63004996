' Shows one tank-task reminder as a pop-up balloon: the target value, the tank's current level or
' volume, the remaining time and the expected end time, with a sound for the begin and end stages.
' The caller sets mTaskRemindManager and mRemind before the form loads. Load calls run, which
' fills the form by the reminder's process stage, starts the sound and then subscribes to manager
' and global events. Manager events are filtered by the reminder's fGID and marshalled to the UI
' thread. Closing the form sets mHalt and removes every handler through disposeMe.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Partial Public Class TaskRemindBalloon
    Implements IFormRun

    '公开声明 mTaskRemindManager
    '名    称：
    '功    能：调用者传递 mTaskRemindManager
    '参    数：TankTaskRemindManager 
    Private _taskRemindManager As TankTaskRemindManager
    ''' <summary>
    ''' Must be set before run: bindEvent subscribes manager events only when it is not Nothing, and
    ''' playSound does nothing without it.
    ''' </summary>
    Public Property mTaskRemindManager() As TankTaskRemindManager
        Get
            Return _taskRemindManager
        End Get
        Set(ByVal Value As TankTaskRemindManager)
            _taskRemindManager = Value
        End Set
    End Property
    ''' <summary>
    ''' The reminder this balloon shows; run, bindEvent, breakEvent and every event filter
    ''' dereference it, so it must be set before Load.
    ''' </summary>
    Public Property mRemind As Entity.TM_Data_TankTask_Remind

    ''' <summary>
    ''' Handles eTaskRemindChanged and is also called by run for the begin and changed stages. From
    ''' a worker thread it queues itself with BeginInvoke and returns at once. On the UI thread it
    ''' refreshes button permissions, fills the values and offers only the Close button while the
    ''' task is still running.
    ''' </summary>
    Public Sub taskRemindChanged(ByVal pTask As Entity.TM_Data_TankTask, _
                                 ByVal pRemind As Entity.TM_Data_TankTask_Remind)
        Try
            If mHalt Then Return
            If MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt Then Return
            ' The manager raises events for all reminders, so a balloon reacts only to the
            ' reminder whose fGID matches its own.
            If pTask Is Nothing OrElse pRemind Is Nothing OrElse pRemind.fGID <> mRemind.fGID Then Return
            If Me.InvokeRequired Then
                Dim d As New DGTaskRemindEventHandler(AddressOf taskRemindChanged)
                Me.BeginInvoke(d, New Object() {pTask, pRemind})
            Else
                checkControl()
                ' The tank is looked up once and cached; if no tank is found, no values are shown.
                If _Tank Is Nothing Then
                    _Tank = MyHub.mModuleMain.mTankFarm.getTank(pTask.fTankGID)
                End If
                If _Tank IsNot Nothing Then
                    ' Only the label texts from this call remain; the caption it sets is replaced
                    ' by the caption assigned below.
                    showRemindCaption(pRemind)
                    xRemindValue.Text = pRemind.fExpectedValue
                    If pRemind.fExpectedType = Entity.TM_Data_TankTask_Remind.EMExpectedType.eLevel Then
                        xNowValue.Text = _Tank.mData.fLevel.Value
                    Else
                        xNowValue.Text = _Tank.mData.fTOV.Value
                    End If
                    Me.CaptionText = _Tank.mTankName & "罐作业将要到达预定位置"
                    xRemindTime.Text = getExpectedTimeText(pRemind.fExpectedTimeSpan)

                    ' Expected end is now plus the remaining seconds; for example, at 14:50 with
                    ' 600 seconds the text shows day and "15:00".
                    xRemindEndTime.Text = Date.Now.Add(New TimeSpan(0, 0, pRemind.fExpectedTimeSpan)).ToString("dd日 HH:mm")
                    xEnd.Visible = False
                    xStopSound.Visible = False
                    xClose.Visible = True
                End If
            End If
        Catch ex As Exception
            ' Errors go to MyHub.xtraMsg instead of back to the thread that raised the event.
            MyHub.xtraMsg(ex.Message)
        End Try

    End Sub
    Private Sub showRemindCaption(ByVal pRemind As Entity.TM_Data_TankTask_Remind)
        '设置标题
        Me.CaptionText = pRemind.mTask.fTankName & "罐作业即将完成..."
        '设置提示值
        If pRemind.fExpectedType = Entity.TM_Data_TankTask_Remind.EMExpectedType.eLevel Then
            xExpectedValueLab.Text = "目标液位:"
            xNowVolueLab.Text = "当前液位:"
        Else
            xExpectedValueLab.Text = "目标体积:"
            xNowVolueLab.Text = "当前体积:"
        End If

    End Sub

    ''' <summary>
    ''' Turns seconds into text. From one hour on it shows hours to two decimals, for example 5400
    ''' gives "1.50小时". Otherwise it shows minutes and seconds, for example 90 gives "1分30秒".
    ''' </summary>
    Private Function getExpectedTimeText(ByVal pExpectedValue As Integer) As String
        Dim mExpectedTime As TimeSpan = New TimeSpan(0, 0, pExpectedValue)
        If mExpectedTime.TotalHours >= 1 Then
            getExpectedTimeText = mExpectedTime.TotalHours.ToString("N2") & "小时"
        Else
            ' Minutes and Seconds are components of the span, so 0 gives "0分0秒" and a negative
            ' value gives negative parts, for example -90 gives "-1分-30秒".
            getExpectedTimeText = mExpectedTime.Minutes & "分" & mExpectedTime.Seconds & "秒"
        End If
    End Function
    ''' <summary>
    ''' Cached tank shared by both display handlers; disposeMe clears it.
    ''' </summary>
    Dim _Tank As TankBase

    ''' <summary>
    ''' Shows the end stage. It blocks the caller with Invoke and has no halt or fGID checks. It
    ''' offers End and Stop Sound instead of Close.
    ''' </summary>
    Public Sub remindEndHandle(ByVal pTask As Entity.TM_Data_TankTask, ByVal pRemind As Entity.TM_Data_TankTask_Remind)
        If Me.InvokeRequired Then
            Dim d As New DGTaskRemindEventHandler(AddressOf remindEndHandle)
            Me.Invoke(d, New Object() {pTask, pRemind})
        Else

            checkControl()

            If _Tank Is Nothing Then
                _Tank = MyHub.mModuleMain.mTankFarm.getTank(pTask.fTankGID)
            End If

            ' Set even when no tank is found, unlike the current value and caption.
            xRemindValue.Text = pRemind.fExpectedValue
            If _Tank IsNot Nothing Then
                If pRemind.fExpectedType = Entity.TM_Data_TankTask_Remind.EMExpectedType.eLevel Then
                    xNowValue.Text = _Tank.mData.fLevel.Value
                Else
                    xNowValue.Text = _Tank.mData.fTOV.Value
                End If
                Me.CaptionText = _Tank.mTankName & "罐作业已经到达预定位置"
            End If

            ' Zero seconds gives "0分0秒".
            xRemindTime.Text = getExpectedTimeText(0)

            xRemindEndTime.Text = Date.Now.ToString("dd日 HH:mm")
            xEnd.Visible = True
            xStopSound.Visible = True
            xClose.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Authenticated users get the Close, Stop Sound and End buttons enabled and the login hint
    ''' hidden; otherwise all three are disabled and the hint is shown.
    ''' </summary>
    Private Sub checkControl()
        If MyHub.mBase.mUserManager.Identity.IsAuthenticated Then
            xClose.Enabled = True
            xStopSound.Enabled = True
            xEnd.Enabled = True
            ' After being enabled, the End button is passed to MyHub.mBase.setControlEnable with
            ' False, so its final state depends on that call.
            MyHub.mBase.setControlEnable(xEnd, False)
            xIsLogin.Visible = False
        Else
            xClose.Enabled = False
            xStopSound.Enabled = False
            xEnd.Enabled = False
            xIsLogin.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Whenever the balloon loses activation it makes itself topmost and takes activation back.
    ''' </summary>
    Private Sub TaskRemindBalloon_Deactivate(sender As System.Object, e As System.EventArgs) Handles Me.Deactivate
        Me.TopMost = True
        Me.Activate()
    End Sub
    ''' <summary>
    ''' Every way of closing ends here, so handlers are always removed after close.
    ''' </summary>
    Private Sub DlgTaskEnd_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        disposeMe()
    End Sub

    ''' <summary>
    ''' Load drives run, so the reminder must already be assigned when the form is shown.
    ''' </summary>
    Private Sub DlgTaskEnd_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        run()
    End Sub

    ''' <summary>
    ''' Re-invokes itself on the UI thread; the UI-thread call takes no further action.
    ''' </summary>
    Public Sub globalStatusChangeEvent(ByVal sender As Object, ByVal e As GlobalStatusChangedEventArgs)
        If Me.InvokeRequired Then
            Dim d As New GlobalStatusChangeEventHandler(AddressOf globalStatusChangeEvent)
            Me.Invoke(d, New Object() {sender, e})
        End If
    End Sub
    ''' <summary>
    ''' Closes the balloon when the application reports the exit status.
    ''' </summary>
    Public Sub systemExitEvent(ByVal e As BusyEventArgs)
        If Me.InvokeRequired Then
            Dim d As New BusyStatusEventHandler(AddressOf systemExitEvent)
            Me.Invoke(d, New Object() {e})
        Else
            If e.mBusyStatus = BusyStatusEnum.eExit Then
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Not Nothing while a sound has been started; each stop path stops it and discards it, so the
    ''' next playSound creates a fresh player.
    ''' </summary>
    Dim _soundPlayer As SoundPlayer
    ''' <summary>
    ''' A sound starts only when no player exists, so a repeated begin event does not restart a
    ''' sound that is already playing. It passes the sound file, the play count and the reminder id.
    ''' </summary>
    Private Sub playSound()
        If mTaskRemindManager IsNot Nothing Then
            If _soundPlayer Is Nothing Then
                If _soundPlayer Is Nothing Then _soundPlayer = New SoundPlayer
                If mRemind IsNot Nothing Then
                    _soundPlayer.playSound(mRemind.fSoundFile, mRemind.fPlaySoundNumber, mRemind.fGID)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stops the sound and collapses the form to zero height instead of closing it. The form stays
    ''' subscribed, and a later begin event restores its height. The button is disabled while it
    ''' runs to block repeat clicks.
    ''' </summary>
    Private Sub xClose_Click(sender As System.Object, e As System.EventArgs) Handles xClose.Click
        xClose.Enabled = False
        Try
            If _soundPlayer IsNot Nothing Then
                _soundPlayer.stopAllSound()
                _soundPlayer = Nothing
            End If
            Me.Height = 0
        Finally
            xClose.Enabled = True
        End Try
    End Sub

    Private Sub xStopSound_Click(sender As System.Object, e As System.EventArgs) Handles xStopSound.Click
        xStopSound.Enabled = False
        Try
            If _soundPlayer IsNot Nothing Then
                _soundPlayer.stopAllSound()
                _soundPlayer = Nothing
            End If
        Finally
            xStopSound.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' For a task still in progress it asks for confirmation and ends the task. Answering No
    ''' returns before the sound stops or the form closes, although Finally still re-enables the
    ''' button. A task not in progress closes without a prompt.
    ''' </summary>
    Private Sub xEnd_Click_1(sender As System.Object, e As System.EventArgs) Handles xEnd.Click
        xEnd.Enabled = False
        Try
            If mRemind IsNot Nothing AndAlso mRemind.mTask IsNot Nothing _
               AndAlso mRemind.mTask.fStatus = DalnoLix.Contracts.Base.StatusEnum.eProcess Then
                If MsgBox("确定要结束当前罐的作业任务吗?", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.Yes Then
                    MyHub.mModuleMain.mTankTask.endTask(mRemind.mTask, False)
                Else
                    Return
                End If
            End If
            If _soundPlayer IsNot Nothing Then
                _soundPlayer.stopAllSound()
                _soundPlayer = Nothing
            End If
        Finally
            xEnd.Enabled = True
        End Try
        Me.Close()
    End Sub

    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub
    ''' <summary>
    ''' The title-bar close button acts like the Close button only while End is enabled.
    ''' </summary>
    Private Sub TaskRemindBalloon_CloseButtonClick(sender As Object, e As System.EventArgs) Handles Me.CloseButtonClick
        If Me.xEnd.Enabled Then
            Me.xClose_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Rechecks button permissions on the UI thread when user rights change.
    ''' </summary>
    Private Sub userRightChange(sender As Object, ByVal e As System.EventArgs)
        If Me.InvokeRequired Then
            Dim x As New EventHandler(AddressOf userRightChange)
            Me.BeginInvoke(x, New Object() {sender, e})
        Else
            checkControl()
        End If

    End Sub


    Public Property mLoaded As Boolean Implements IFormRun.mLoaded

    ''' <summary>
    ''' Global events are always subscribed, and manager events only when a manager is set. The end
    ''' event is subscribed only when this balloon is not itself the end stage. breakEvent repeats
    ''' the same conditions so the removals match.
    ''' </summary>
    Public Sub bindEvent() Implements IFormRun.bindEvent
        AddHandler MyHub.mBase.mGlobalEvent.eBusyStatus, AddressOf systemExitEvent
        AddHandler MyHub.mBase.mGlobalEvent.globalStatusChange, AddressOf globalStatusChangeEvent
        AddHandler MyHub.mBase.mGlobalEvent.eUserRightChange, AddressOf userRightChange
        If _taskRemindManager IsNot Nothing Then
            AddHandler _taskRemindManager.eTaskRemindBegin, AddressOf taskRemindBegin
            AddHandler _taskRemindManager.eTaskRemindChanged, AddressOf taskRemindChanged
            If mRemind.mProcess <> Entity.TM_Data_TankTask_Remind.EMTaskRemaindProcess.eEnd Then
                AddHandler _taskRemindManager.eTaskRemindEnd, AddressOf closeBeginForm
            End If
        End If
    End Sub
    Public Sub breakEvent() Implements IFormRun.breakEvent
        If _taskRemindManager IsNot Nothing Then
            RemoveHandler _taskRemindManager.eTaskRemindBegin, AddressOf taskRemindBegin
            RemoveHandler _taskRemindManager.eTaskRemindChanged, AddressOf taskRemindChanged
            If mRemind.mProcess <> Entity.TM_Data_TankTask_Remind.EMTaskRemaindProcess.eEnd Then
                RemoveHandler _taskRemindManager.eTaskRemindEnd, AddressOf closeBeginForm
            End If
        End If
        RemoveHandler MyHub.mBase.mGlobalEvent.eBusyStatus, AddressOf systemExitEvent
        RemoveHandler MyHub.mBase.mGlobalEvent.globalStatusChange, AddressOf globalStatusChangeEvent
        RemoveHandler MyHub.mBase.mGlobalEvent.eUserRightChange, AddressOf userRightChange

    End Sub

    ''' <summary>
    ''' mHalt is set first so any taskRemindChanged call still queued returns early. Handlers are
    ''' then removed and the cached tank released.
    ''' </summary>
    Public Sub disposeMe()
        mHalt = True
        breakEvent()
        _Tank = Nothing
    End Sub

    Public Property mHalt As Boolean

    ''' <summary>
    ''' Begin and changed stages use the running display, and every other stage uses the end
    ''' display. Sound plays for begin and end but not for changed. Events are bound last.
    ''' </summary>
    Public Sub run() Implements IFormRun.run
        ' Recorded before any collapse so taskRemindBegin can restore the designer height.
        _defaultHeight = Me.Height
        If mRemind.mProcess = Entity.TM_Data_TankTask_Remind.EMTaskRemaindProcess.eBegin _
           OrElse mRemind.mProcess = Entity.TM_Data_TankTask_Remind.EMTaskRemaindProcess.eChanged Then
            taskRemindChanged(mRemind.mTask, mRemind)
        Else
            remindEndHandle(mRemind.mTask, mRemind)
        End If
        If mRemind.mProcess = Entity.TM_Data_TankTask_Remind.EMTaskRemaindProcess.eBegin _
           OrElse mRemind.mProcess = Entity.TM_Data_TankTask_Remind.EMTaskRemaindProcess.eEnd Then
            playSound()
        End If
        bindEvent()
    End Sub
    ''' <summary>
    ''' When the matching reminder ends, it stops this balloon's sound and closes it.
    ''' </summary>
    Private Sub closeBeginForm(ByVal pTask As Entity.TM_Data_TankTask, ByVal pRemind As Entity.TM_Data_TankTask_Remind)
        If pRemind Is Nothing OrElse pRemind.fGID <> mRemind.fGID Then Return
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of Entity.TM_Data_TankTask, Entity.TM_Data_TankTask_Remind)(AddressOf closeBeginForm), New Object() {pTask, pRemind})
            Return
        End If
        If _soundPlayer IsNot Nothing Then
            _soundPlayer.stopAllSound()
            _soundPlayer = Nothing
        End If
        Me.Close()
    End Sub

    Private _defaultHeight As Integer

    ''' <summary>
    ''' Forces the new balloon above other windows and gives it focus.
    ''' </summary>
    Private Sub TaskRemindBalloon_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        Me.TopMost = True
        Me.Activate()
        Me.Focus()
    End Sub

    ''' <summary>
    ''' A begin event for the same reminder plays the sound again if none is playing. It also
    ''' restores the height, reopening a balloon collapsed by Close.
    ''' </summary>
    Private Sub taskRemindBegin(ByVal pTask As Entity.TM_Data_TankTask, ByVal pRemind As Entity.TM_Data_TankTask_Remind)
        If pRemind Is Nothing OrElse pRemind.fGID <> mRemind.fGID Then Return
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of Entity.TM_Data_TankTask, Entity.TM_Data_TankTask_Remind)(AddressOf taskRemindBegin), New Object() {pTask, pRemind})
        Else
            playSound()
            Me.Height = _defaultHeight
        End If
    End Sub

End Class

' Shows a draggable popup for one tank task reminder, chosen by mRemindGID, with the target and
' current level or volume and the time left. Assigning mTaskRemindManager subscribes the form to
' the begin, changed and end events. Each handler ignores reminders whose fGID differs and moves
' itself onto the UI thread. Begin and changed refresh the display and clear the held task. End
' shows the final values, shows xEnd and keeps the task so that xEnd can end it after
' confirmation. Global events subscribed at load close the form on system exit and recheck the
' buttons when the user changes.
Imports DalnoLix.Base

Public Class DlgTaskEnd
    ''' <summary>
    ''' Set only by taskRemindEnd and cleared by taskRemindChanged, so xEnd acts only on a task
    ''' whose reminder has reached its end.
    ''' </summary>
    Private _task As TM_Data_TankTask2

    Private _taskRemindManager As TankTaskRemindManager
    ''' <summary>
    ''' Handlers are added on every non-Nothing assignment. DlgTaskEnd_FormClosed removes them from
    ''' the manager held at that time.
    ''' </summary>
    Property mTaskRemindManager() As TankTaskRemindManager
        Get
            Return _taskRemindManager
        End Get
        Set(value As TankTaskRemindManager)
            _taskRemindManager = value
            If _taskRemindManager IsNot Nothing Then
                AddHandler _taskRemindManager.eTaskRemindBegin, New DGTaskRemindEventHandler(AddressOf taskRemindBegin)
                AddHandler _taskRemindManager.eTaskRemindChanged, New DGTaskRemindEventHandler(AddressOf taskRemindChanged)
                AddHandler _taskRemindManager.eTaskRemindEnd, New DGTaskRemindEventHandler(AddressOf taskRemindEnd)
            End If
        End Set
    End Property
    Private _mRemindGID As Guid
    ''' <summary>
    ''' While _IsMouseDown is set, moving over xPanelInfo puts the form at the cursor position
    ''' shifted by _FormOffset. Releasing the left button ends the drag.
    ''' </summary>
    Private _FormOffset As Point
    Private _IsMouseDown As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' Only MouseDown is wired here. MouseMove and MouseUp are bound through Handles clauses.
        AddHandler xPanelInfo.MouseDown, AddressOf Frm_MouseDown
    End Sub

    Public Sub taskRemindBegin(pTask As TM_Data_TankTask2, pRemind As TM_Data_TankTask_Remind2)
        If pRemind.fGID <> mRemindGID Then Return
        ' Reuses the changed handler, which does its own thread marshalling, to fill the display,
        ' then starts the alarm sound.
        taskRemindChanged(pTask, pRemind)

        playSound()
    End Sub

    Public Sub taskRemindChanged(pTask As TM_Data_TankTask2, pRemind As TM_Data_TankTask_Remind2)
        If pRemind.fGID <> mRemindGID Then Return
        ' Invoke re-enters this same method on the UI thread, where the GID check passes again and
        ' the Else branch runs.
        If Me.InvokeRequired Then
            Dim d As New DGTaskRemindEventHandler(AddressOf taskRemindChanged)
            Me.Invoke(d, New Object() {pTask, pRemind})
        Else
            checkControl()
            ' If the tank GID is not found, the value and label texts stay as they were, but the
            ' time fields are still updated.
            Dim fTankInfo = MyHub.mModuleMain.mTankFarm.mTankList(pTask.fTankGID)
            If fTankInfo IsNot Nothing Then
                xRemindValue.Text = pRemind.fExpectedValue
                ' An fExpectedType of 1 selects level. Any other value shows volume from TOV.
                If pRemind.fExpectedType = 1 Then
                    '目标
                    xExpectedValueLab.Text = "目标液位:"
                    xNowVolueLab.Text = "当前液位:"
                    xNowValue.Text = fTankInfo.mData.Level
                Else
                    '体积
                    xExpectedValueLab.Text = "目标体积:"
                    xNowVolueLab.Text = "当前体积:"
                    xNowValue.Text = fTankInfo.mData.TOV
                End If
                xPanelInfo.Text = fTankInfo.mTankName + "罐作业将要到达预定位置"
            End If

            xRemindTime.Text = getExpectedTimeText(pRemind.fExpectedTimeSpan)
            ' The end time is now plus the remaining seconds. For example, 5400 s at 10:00 on day
            ' 3 gives "03日 11:30".
            xRemindEndTime.Text = Date.Now.Add(New TimeSpan(0, 0, pRemind.fExpectedTimeSpan)).ToString("dd日 HH:mm")

            ' A changed reminder returns the dialog to its pending state, so an earlier end is no
            ' longer actionable.
            _task = Nothing
            xEnd.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Remaining time of one hour or more shows as decimal hours, so 5400 s gives "1.50小时". Otherwise it
    ''' shows minutes and seconds, so 125 s gives "2分5秒".
    ''' </summary>
    Private Function getExpectedTimeText(pExpectedValue As Integer) As String
        Dim timespan As New TimeSpan(0, 0, pExpectedValue)
        If timespan.TotalHours >= 1 Then
            Return timespan.TotalHours.ToString("N2") + "小时"
        Else
            Return timespan.Minutes & "分" & timespan.Seconds & "秒"
        End If

    End Function

    Public Sub taskRemindEnd(pTask As TM_Data_TankTask2, pRemind As TM_Data_TankTask_Remind2)
        If pRemind.fGID <> mRemindGID Then Return
        If Me.InvokeRequired Then
            Dim d As New DGTaskRemindEventHandler(AddressOf taskRemindEnd)
            Me.Invoke(d, New Object() {pTask, pRemind})
        Else
            checkControl()
            Dim fTankInfo = MyHub.mModuleMain.mTankFarm.mTankList(pTask.fTankGID)
            ' Unlike the changed handler, the expected value is written even when the tank is not
            ' found. The label captions are left from the last changed event.
            xRemindValue.Text = pRemind.fExpectedValue
            If fTankInfo IsNot Nothing Then
                If pRemind.fExpectedType = 1 Then
                    xNowValue.Text = fTankInfo.mData.Level
                Else
                    xNowValue.Text = fTankInfo.mData.TOV
                End If
                xPanelInfo.Text = fTankInfo.mTankName + "罐作业已经到达预定位置"
            End If

            ' A zero span falls in the under-one-hour branch and shows "0分0秒".
            xRemindTime.Text = getExpectedTimeText(0)
            xRemindEndTime.Text = Date.Now.ToString("dd日 HH:mm")

            xEnd.Visible = True
            ' Kept for xEnd_Click_1, which can end this task.
            _task = pTask
            playSound()
        End If
     
    End Sub

    ''' <summary>
    ''' The three buttons are enabled only for an authenticated user. xEnd is then also passed to
    ''' setControlEnable.
    ''' </summary>
    Private Sub checkControl()
        If MyHub.mBase.user.Identity.IsAuthenticated Then
            xClose.Enabled = True
            xStopSound.Enabled = True
            xEnd.Enabled = True
            MyHub.mBase.setControlEnable(xEnd)
        Else
            xClose.Enabled = False
            xStopSound.Enabled = False
            xEnd.Enabled = False
        End If
    End Sub
    Property mRemindGID() As Guid
        Get
            Return _mRemindGID
        End Get
        Set(value As Guid)
            _mRemindGID = value
        End Set
    End Property

    ''' <summary>
    ''' AcquireReaderLock throws if the lock is not obtained within 5000 ms, and then the inner
    ''' Finally is never reached, so no unheld lock is released. Single throws when zero or several
    ''' reminders match. Every exception yields Nothing.
    ''' </summary>
    ReadOnly Property mRemind() As TM_Data_TankTask_Remind2
        Get
            Try
                MyHub.mModuleMain.mTankTask.mRWLockTask.AcquireReaderLock(5000)
                Try
                    Dim fReminder = (From p In MyHub.mModuleMain.mTankTask.mRemindList Where p.fGID = mRemindGID).Single
                    Return fReminder
                Finally
                    MyHub.mModuleMain.mTankTask.mRWLockTask.ReleaseReaderLock()
                End Try
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Private Sub Frm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xPanelInfo.MouseMove
        If _IsMouseDown Then
            Dim myLoc = System.Windows.Forms.Control.MousePosition
            myLoc.Offset(_FormOffset)
            Me.Location = myLoc
        End If
    End Sub
    Private Sub Frm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xPanelInfo.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then _IsMouseDown = False
    End Sub

    ''' <summary>
    ''' Removing through new delegate instances works because delegates compare equal when their
    ''' target and method match.
    ''' </summary>
    Private Sub DlgTaskEnd_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        RemoveHandler _taskRemindManager.eTaskRemindBegin, New DGTaskRemindEventHandler(AddressOf taskRemindBegin)
        RemoveHandler _taskRemindManager.eTaskRemindChanged, New DGTaskRemindEventHandler(AddressOf taskRemindChanged)
        RemoveHandler _taskRemindManager.eTaskRemindEnd, New DGTaskRemindEventHandler(AddressOf taskRemindEnd)
        RemoveHandler MyHub.mBase.mGlobalEvent.eBusyStatus, New BusyStatusEventHandler(AddressOf systemExitEvent)
        RemoveHandler MyHub.mBase.mGlobalEvent.globalStatusChange, New GlobalStatusChangeEventHandler(AddressOf globalStatusChangeEvent)
    End Sub

    Private Sub DlgTaskEnd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandler MyHub.mBase.mGlobalEvent.eBusyStatus, New BusyStatusEventHandler(AddressOf systemExitEvent)
        AddHandler MyHub.mBase.mGlobalEvent.globalStatusChange, New GlobalStatusChangeEventHandler(AddressOf globalStatusChangeEvent)
    End Sub
    Sub globalStatusChangeEvent(ByVal sender As Object, ByVal e As GlobalStatusChangedEventArgs)
        If InvokeRequired Then
            Dim d As New GlobalStatusChangeEventHandler(AddressOf globalStatusChangeEvent)
            Me.Invoke(d, New Object() {sender, e})
        Else
            ' Only a user change triggers a permission recheck. Other global statuses are ignored.
            If e.mGlobalStatus = GlobalStatuChangedEmum.ChangedUser_User Then
                checkControl()
            End If
        End If
    End Sub
    Sub systemExitEvent(ByVal e As BusyEventArgs)
        If InvokeRequired Then
            Dim d As New BusyStatusEventHandler(AddressOf systemExitEvent)
            Me.Invoke(d, New Object() {e})
        Else
            ' The form closes only on the SystemExit busy status.
            If e.mBusyStatus = BusyStatusEnum.SystemExit Then
                Me.Close()
            End If
        End If
    End Sub
    Private _soundPlayer As SoundPlayer
    ''' <summary>
    ''' Nothing plays until a manager is assigned. The player is created once with the default wave
    ''' path and is reused until a stop button discards it. Each read of mRemind repeats the locked
    ''' lookup, so the call below performs it several times.
    ''' </summary>
    Private Sub playSound()
        If mTaskRemindManager IsNot Nothing Then
            If _soundPlayer Is Nothing Then
                _soundPlayer = New SoundPlayer(System.Windows.Forms.Application.StartupPath + "\Sound\ALARM8.WAV")
            End If
            If mRemind IsNot Nothing Then
                _soundPlayer.playSound(mRemind.fSoundFile, mRemind.fPlaySoundNumber, mRemind.fGID)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler is bound to xClose, despite its name. It stops the sound and closes the form
    ''' without ending the task.
    ''' </summary>
    Private Sub xEnd_Click(sender As Object, e As EventArgs) Handles xClose.Click
        If _soundPlayer IsNot Nothing Then
            _soundPlayer.stopAllSound()
            _soundPlayer = Nothing
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Discarding the player makes the next playSound create a fresh one.
    ''' </summary>
    Private Sub xStopSound_Click(sender As Object, e As EventArgs) Handles xStopSound.Click
        If _soundPlayer IsNot Nothing Then
            _soundPlayer.stopAllSound()
            _soundPlayer = Nothing
        End If
    End Sub

    Private Sub xEnd_Click_1(sender As Object, e As EventArgs) Handles xEnd.Click
        ' Confirmation is asked only when an unfinished task is held. Answering No returns and
        ' leaves the form open. With no task, or a task already ended, the method just stops the
        ' sound and closes.
        If _task IsNot Nothing AndAlso Not _task.fEndFlag Then
            If MsgBox("确定要结束当前罐的作业任务吗?", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.Yes Then
                MyHub.mModuleMain.mTankTask.endTask(_task, Nothing, False)
            Else
                Return
            End If
        End If

        If _soundPlayer IsNot Nothing Then
            _soundPlayer.stopAllSound()
            _soundPlayer = Nothing
        End If
        Me.Close()
    End Sub
End Class

''' <summary>
''' Lets the user pick a backup folder, run a database backup on a background worker while a timer
''' loops a progress bar, and set or clear a scheduled backup timer. The button handlers start the
''' work. xWorker runs backupDB off the UI thread, and RunWorkerCompleted stops the timer, reports
''' the result and may close the form. Handlers that change the folder or timer state end by calling
''' checkControl to refresh the controls. When mForDBUpdate is True, the timer controls are hidden
''' and a browsed folder is not saved.
''' </summary>
Public Class FrmDBBack
    ''' <summary>
    ''' When True, a newly chosen folder stays in the global property in memory, save() is skipped,
    ''' and checkControl hides the timer buttons.
    ''' </summary>
    Public mForDBUpdate As Boolean = False
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        xFolder.SelectedPath = MyHub.mBase.mGlobalProperty.mDatabaseBackupFolder

        If (xFolder.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            txtFile.Text = xFolder.SelectedPath
            MyHub.mBase.mGlobalProperty.mDatabaseBackupFolder = xFolder.SelectedPath
            If Me.mForDBUpdate = False Then
                MyHub.mBase.mGlobalProperty.save()
            End If
        End If
        checkControl()
    End Sub

#Region "数据库备份"
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' RunWorkerAsync throws InvalidOperationException on a busy worker, so a second click
        ' during a backup is ignored.
        If xWorker.IsBusy Then Exit Sub
        progBack.Visible = True
        progBack.Value = progBack.Minimum
        ' Starting one step above minimum makes the bar show movement before the first tick.
        progBack.Increment(1)

        xTimer1.Start()

        xWorker.RunWorkerAsync()

    End Sub

    Private Sub xWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles xWorker.DoWork
        ' This runs on a pool thread, so an exception here reaches RunWorkerCompleted as e.Error
        ' instead of being thrown.
        mBase.mDBManager.backupDB(False)
    End Sub

    Private Sub xWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles xWorker.RunWorkerCompleted
        ' This event is raised on the UI thread, so the controls can be updated directly.
        xTimer1.Stop()
        progBack.Value = progBack.Maximum
        progBack.Visible = False
        If e.Error IsNot Nothing Then
            MsgBox("备份数据库出现错误：" + e.Error.Message, , mBase.appTitle)
        Else
            If e.Cancelled Then
            Else
                xSuccess.Visible = True
                If MsgBox("数据库备份已完成，是否关闭本窗体？", MsgBoxStyle.YesNo, mBase.appTitle) = MsgBoxResult.Yes Then
                    Me.Close()
                End If
            End If
        End If

        checkControl()
    End Sub
#End Region

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub xTimerConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTimerConfig.Click
        Dim xDlg As New DlgTimerConfig
        xDlg.mTimerModule = ExtendModuleEnum.common
        xDlg.mTimerType = CommTimer.EnumCommTimerType.backupDatabase
        Dim xTimerRow As DSTimer.Config_TimerRow = mBase.mConfigTimer.getDatabaseBackupTimer()
        If xTimerRow IsNot Nothing Then
            ' The dialog opens with the current schedule when one exists; otherwise mTimerInfo is
            ' left as the dialog sets it.
            xDlg.mTimerInfo = xTimerRow.fTimer
        End If
        Try
            If xDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The stored description is the fixed prefix text joined with the timer info
                ' string.
                mBase.mConfigTimer.setDatabaseBackupTimer("定时备份数据库" + xDlg.mTimerInfo, xDlg.mTimerInfo)
            End If
        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex, "FrmDBback.xTimerConfig_Click", Nothing)
        Finally
            ' Finally closes the dialog whether or not saving threw; failures are only logged.
            xDlg.Close()
        End Try
        checkControl()
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim xParams As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' Creating the window with the main form's handle as parent makes it a child of the
            ' main form.
            xParams.Parent = globalMainForm.Handle
            Return xParams
        End Get
    End Property

    Private Sub xTimer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTimer1.Tick
        progBack.Increment(1)
        ' With Minimum 0 and Maximum 100, the value wraps from 100 back to 0, so the bar loops
        ' until completion sets it to Maximum and hides it.
        If progBack.Value >= progBack.Maximum Then
            progBack.Value = progBack.Minimum
        End If
    End Sub

    Private Sub FrmDBBack_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtFile.Text = mBase.mGlobalProperty.mDatabaseBackupFolder
        checkControl()
    End Sub

    Private Sub xClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xClear.Click
        ' Answering No leaves the schedule untouched.
        If MsgBox("确认是否要清除定时备份设置，如清除以后，将不会定时备份数据库。", MsgBoxStyle.YesNo, mBase.appTitle) = MsgBoxResult.No Then Exit Sub
        mBase.mConfigTimer.clearDatabaseBackupTimer()
        checkControl()
    End Sub
    Private Sub checkControl()
        If mForDBUpdate = True Then
            xTimerConfig.Visible = False
            xClear.Visible = False
            ' The early exit skips the enable logic below while in update mode.
            Exit Sub
        Else
            xTimerConfig.Visible = True
            xClear.Visible = True
        End If

        Dim xEnabled As Boolean = False
        Dim xTimerRow = mBase.mConfigTimer.getDatabaseBackupTimer()
        ' Clear is enabled only when a schedule row exists.
        If xTimerRow IsNot Nothing Then
            xClear.Enabled = True
        Else
            xClear.Enabled = False
        End If
        mBase.setControlEnable(xTimerConfig, xEnabled)
        mBase.setControlEnable(xClear, xEnabled)
        mBase.setControlEnable(btnBrowse, xEnabled)
        mBase.setControlEnable(btnBack, xEnabled)

    End Sub

End Class

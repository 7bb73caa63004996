''' <summary>
''' Lets the user view the database size, save a maximum size and the history-clearing settings,
''' shrink the database, and clear history older than a chosen number of months. Load fills the
''' controls and only then sets _loaded, so checkControl skips the change events fired while
''' loading. The clear runs on xBackgroundWorker, which walks every system extension, every outer
''' extension and then mBase, while holding mBase.mLockConnection. The progress and completion
''' handlers then update the bar, the Clear button and the size shown.
''' </summary>
Public Class FrmDatabaseSpace
    ''' <summary>
    ''' Set by disableAuthority. When True, xClear_Click skips the password dialog and checkControl
    ''' skips its mBase.setControlEnable calls.
    ''' </summary>
    Dim _disableAuthority As Boolean = False
    ''' <summary>
    ''' Stays False until Load finishes, so the ValueChanged and CheckedChanged events raised while
    ''' the controls are filled leave Apply disabled.
    ''' </summary>
    Dim _loaded As Boolean = False
    Public Sub setTitle(pTitle As String)
        xTitle.Text = pTitle
    End Sub
    Public Sub disableAuthority()
        _disableAuthority = True
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FrmDatabaseSpace_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        xMaxSize.Value = Convert.ToDecimal(mBase.mDBManager.mDBSpace.mMaxSize)
        xCurrentSize.Text = mBase.mDBManager.mDBSpace.mCurrentSize.ToString("N2")
        loadData()
        _loaded = True
        checkControl(False)
    End Sub
    ''' <summary>
    ''' Clear is enabled from the saved autoClearHistory setting, not from the checkbox, so ticking
    ''' the box changes nothing here until Apply saves it.
    ''' </summary>
    Private Sub loadData()
        xAutoClearHistory.Checked = mBase.mGlobalProperty.autoClearHistory
        xClear.Enabled = Not (mBase.mGlobalProperty.autoClearHistory)
        xClearProgressBar.Visible = False
        xClearHistoryBeforeMonth.Value = Convert.ToDecimal(mBase.mGlobalProperty.mClearHistoryBeforeMonth)
    End Sub
    Private Sub xClear_Click(sender As Object, e As System.EventArgs) Handles xClear.Click
        Try
            ' The cutoff is the current moment minus the spinner value in months. A value of 3
            ' clears data older than three months before now.
            Dim nowDate = DateTime.Now.AddMonths(-Convert.ToInt32(xClearHistoryBeforeMonth.Value))
            Dim msg = MsgBox("确定要清除" & nowDate.ToString("yyyy年MM月dd日") & "之前的数据吗？" & vbNewLine & "请确保数据已备份！", MsgBoxStyle.YesNo, mBase.appTitle)
            If msg = MsgBoxResult.No Then
                Return
            End If
            xClear.Enabled = False
            If Not _disableAuthority Then
                Dim frm As New DlgPassword2
                Try
                    If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                        Return
                    End If
                Catch ex As Exception
                    mBase.mDebugLog.writerError(Me, ex)
                Finally
                    frm.Dispose()
                End Try
            End If
            ' The cutoff goes to DoWork through e.Argument. The button stays disabled until
            ' RunWorkerCompleted.
            xBackgroundWorker.RunWorkerAsync(nowDate)
        Finally
            ' Runs on every exit, including the No answer and a cancelled password. While the worker
            ' runs, the button stays disabled until RunWorkerCompleted.
            If Not xBackgroundWorker.IsBusy Then
                xClear.Enabled = Not (mBase.mGlobalProperty.autoClearHistory)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' pIsChanged controls only Apply. Clear always follows the saved autoClearHistory setting.
    ''' </summary>
    Private Sub checkControl(pIsChanged As Boolean)
        If Not _loaded Then
            Return
        End If
        xApply.Enabled = pIsChanged
        xClear.Enabled = Not (mBase.mGlobalProperty.autoClearHistory)
        If _disableAuthority Then Return
        mBase.setControlEnable(xApply, False)
        mBase.setControlEnable(xClear, False)
        mBase.setControlEnable(xContract, False)
    End Sub
    Private Sub xContract_Click(sender As Object, e As System.EventArgs) Handles xContract.Click
        Try
            ' Disabled while the confirmation and shrink run. The Finally block turns it back on
            ' even when the user answers No.
            xContract.Enabled = False
            Dim msg = MsgBox("确定要执行收缩数据库的操作吗？", MsgBoxStyle.YesNo, mBase.appTitle)
            If msg = MsgBoxResult.No Then Return
            Dim vMsg = mBase.mDBManager.mDBSpace.shrinkDatabase()
            ' shrinkDatabase returns an empty string on success and a message otherwise. Only
            ' success refreshes the size shown.
            If String.IsNullOrEmpty(vMsg) Then
                xCurrentSize.Text = mBase.mDBManager.mDBSpace.getDatabaseSize.ToString("N2")
                MsgBox("收缩数据库完成", MsgBoxStyle.OkOnly, mBase.appTitle)
            Else
                MsgBox(vMsg, MsgBoxStyle.OkOnly, mBase.appTitle)
            End If
        Finally
            xContract.Enabled = True
        End Try
    End Sub

    Private Sub xMaxSize_ValueChanged(sender As Object, e As System.EventArgs) Handles xMaxSize.ValueChanged
        checkControl(True)
    End Sub

    Private Sub xApply_Click(sender As Object, e As System.EventArgs) Handles xApply.Click
        Try
            Try
                xApply.Enabled = False
                ' The max size is saved before the global properties. If either save throws,
                ' checkControl is skipped, so Apply stays disabled until another control changes.
                mBase.mDBManager.mDBSpace.saveMaxSize(Convert.ToDouble(xMaxSize.Value))
                With mBase.mGlobalProperty
                    .mClearHistoryBeforeMonth = Convert.ToInt32(xClearHistoryBeforeMonth.Value)
                    .autoClearHistory = xAutoClearHistory.Checked
                    .save()
                End With
                checkControl(False)
            Catch ex As Exception
                mBase.mDebugLog.writerError(Me, ex)
                MsgBox("保存设置时出现错误：" & ex.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
            End Try
        Finally

        End Try
    End Sub

    Private Sub xBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles xBackgroundWorker.DoWork
        Dim nowDate = Convert.ToDateTime(e.Argument)
        ' The total covers 2 units already counted before any work, 1 for each extension, and 2
        ' for mBase.clearHistory, so the last report equals allCount. With 3 system and 2 outer
        ' extensions, allCount is 9 and the reports run 2, 3 … 7, then 9.
        Dim allCount = mBase.mySystemExtend.Count + mBase.myOuterExtend.Count + 4
        Dim nowCount = 2
        ' ProgressPercentage carries the raw step count and UserState the total. ProgressChanged
        ' turns them into a percent.
        xBackgroundWorker.ReportProgress(nowCount, allCount)
        ' Holds the shared connection lock for the whole clear, so other code that locks the same
        ' object waits until every history table is done.
        SyncLock mBase.mLockConnection
            For Each item As ICommander In mBase.mySystemExtend.Values
                item.clearHistory(nowDate)
                nowCount += 1
                xBackgroundWorker.ReportProgress(nowCount, allCount)
            Next
            For Each item As ICommander In mBase.myOuterExtend.Values
                item.clearHistory(nowDate)
                nowCount += 1
                xBackgroundWorker.ReportProgress(nowCount, allCount)
            Next
            mBase.clearHistory(nowDate)
            nowCount += 2
            xBackgroundWorker.ReportProgress(nowCount, allCount)
        End SyncLock
        ' The date is formatted with the current culture's default format. The same text is logged
        ' and later shown by RunWorkerCompleted.
        e.Result = String.Format("清除了{0}之前的历史数据", nowDate)
        mBase.mAppLog.addSystemLog(EMLogType.timer, ExtendModuleEnum.common, CStr(e.Result))
    End Sub

    Private Sub xBackgroundWorker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles xBackgroundWorker.ProgressChanged
        If Not xClearProgressBar.Visible Then
            xClearProgressBar.Visible = True
        End If
        Dim allCount = Convert.ToInt32(e.UserState)
        Dim nowCount = e.ProgressPercentage
        ' Rounds count × 100 ÷ total. For example, 2 of 9 gives 22.2, which becomes 22, and 9 of 9
        ' gives 100.
        Dim vPercent = CInt(Convert.ToDouble(nowCount * 100.0) / Convert.ToDouble(allCount))
        ProgressBarHelper.setValue(xClearProgressBar, vPercent)
    End Sub

    Private Sub xBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles xBackgroundWorker.RunWorkerCompleted
        xClearProgressBar.Visible = False
        ' Clear is enabled again here whether or not DoWork threw.
        xClear.Enabled = Not (mBase.mGlobalProperty.autoClearHistory)
        If e.Error IsNot Nothing Then
            mBase.mDebugLog.writerError(Me, e.Error)
            MsgBox("清除历史数据时出现错误：" & e.Error.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
        Else
            Dim msg = Convert.ToString(e.Result)
            MsgBox(msg, MsgBoxStyle.OkOnly, mBase.appTitle)
        End If
        ' The size is refreshed after both success and failure, because part of the history may
        ' already have been removed.
        xCurrentSize.Text = mBase.mDBManager.mDBSpace.getDatabaseSize.ToString("N2")
    End Sub

    Private Sub xAutoClearHistory_CheckedChanged(sender As Object, e As System.EventArgs) Handles xAutoClearHistory.CheckedChanged
        checkControl(True)
    End Sub

    Private Sub xClearHistoryBeforeMonth_ValueChanged(sender As Object, e As System.EventArgs) Handles xClearHistoryBeforeMonth.ValueChanged
        checkControl(True)
    End Sub
End Class

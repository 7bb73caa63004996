''' <summary>
''' Runs a database upgrade on a background worker and reports the outcome. Clicking OK starts the
''' timer, shows the progress bar and disables the three buttons, then starts the worker; its DoWork
''' hands the worker to the DBUpdate object fetched from MyHub at load. On completion the timer
''' stops and the buttons come back; an error hides the bar and shows its message but keeps the
''' dialog open, while success fills the bar and closes with OK. The backup button opens a backup
''' form flagged for this update.
''' </summary>
Public Class DlgDBUpdate
    Private _DBUpdate As DBUpdate

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        xTimer1.Start()

        xProgressBar1.Visible = True
        progressAdd(1)
        setButtonEnabled(False)
        ' Buttons are disabled before this call because RunWorkerAsync throws if the worker is
        ' already busy, so a second click must not reach it.
        xBackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DlgDBUpdate_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        xProgressBar1.Visible = False
    End Sub

    Private Sub DlgDBUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Set here because DoWork uses it, so an upgrade can only start after the form has loaded.
        _DBUpdate = MyHub.mBase.mDBManager.mDBUpdate
    End Sub

    Private Sub xTimer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTimer1.Tick
        progressAdd(1)
    End Sub

    Private Sub progressAdd(ByVal pPercentage As Integer)
    End Sub

    Private Sub xBackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles xBackgroundWorker1.DoWork
        ' Runs off the UI thread, so no controls are touched here; any exception thrown by
        ' updateDB arrives in RunWorkerCompleted as e.Error.
        _DBUpdate.updateDB(xBackgroundWorker1)
    End Sub

    Private Sub xBackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles xBackgroundWorker1.ProgressChanged
        progressAdd(e.ProgressPercentage)
    End Sub

    Private Sub xBackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles xBackgroundWorker1.RunWorkerCompleted
        xTimer1.Stop()
        setButtonEnabled(True)

        ' After a failure the buttons are enabled again, so the user can retry, back up or cancel.
        If (e.Error IsNot Nothing) Then
            xProgressBar1.Visible = False
            MsgBox("执行数据库升级出错，" & vbNewLine & e.Error.Message, MsgBoxStyle.OkOnly, MyHub.mBase.getExtendName())
        Else
            xProgressBar1.Value = xProgressBar1.Maximum
            MsgBox("数据库升级成功。", MsgBoxStyle.OkOnly, MyHub.mBase.getExtendName())
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub setButtonEnabled(ByVal pValue As Boolean)
        OK_Button.Enabled = pValue
        Cancel_Button.Enabled = pValue
        xBackup.Enabled = pValue
    End Sub

    Private Sub xBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xBackup.Click
        Try
            setButtonEnabled(False)
            Dim lDlgDBBackup As New FrmDBBack
            lDlgDBBackup.mForDBUpdate = True
            lDlgDBBackup.ShowDialog()
            lDlgDBBackup.Dispose()
        Finally
            setButtonEnabled(True)
        End Try


    End Sub
End Class

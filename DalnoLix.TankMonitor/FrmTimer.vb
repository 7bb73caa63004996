' Lists the timer tasks held in the shared timer's dataset and lets the user add, edit, copy-add
' and delete them. The grid is bound to a copy of the Config_Timer table. After each successful
' change the grid is rebound to a fresh copy, so it shows what the shared timer now holds. The
' shared timer is sent suspend when the form loads and comeback when it closes, so those two calls
' bracket the form's lifetime. After binding, the object, timer-type and status columns are filled
' in by looking up each row's GID.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Public Class FrmTimer
    Private Sub FrmTimer_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Pairs with the suspend call in FrmTimer_Load and runs however the form is closed.
        mModuleMain.mTankTimer.comeback()
    End Sub

    Private Sub FrmTimer_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Binding to a Copy keeps grid sorting and selection away from the shared table; add,
        ' update, copy-add and delete each repeat this line to pick up changes.
        xBindingSource1.DataSource = mModuleMain.mTankTimer.mDSTankTimer.Config_Timer.Copy
        mModuleMain.mTankTimer.suspend()
        DataGridView1.Sort(FCaptionDataGridViewTextBoxColumn, System.ComponentModel.ListSortDirection.Ascending)
        Call checkControl()
    End Sub
    Private Sub checkControl()
        ' With no selected row, including an empty list, the three row-based buttons are disabled;
        ' the add button is not affected here.
        xCopyAdd.Enabled = Not xBindingSource1.Current Is Nothing
        xBtnUpdate.Enabled = Not xBindingSource1.Current Is Nothing
        xBtnDelete.Enabled = Not xBindingSource1.Current Is Nothing
        '权限控制
        mBase.mUserManager.mRightManager.setControlEnable(xBtnAdd, False)
        ' The rights calls run after the selection checks, on all four edit buttons including add.
        mBase.mUserManager.mRightManager.setControlEnable(xCopyAdd, False)
        mBase.mUserManager.mRightManager.setControlEnable(xBtnUpdate, False)
        mBase.mUserManager.mRightManager.setControlEnable(xBtnDelete, False)
    End Sub
    Private Sub xBtnAdd_Click(sender As System.Object, e As System.EventArgs) Handles xBtnAdd.Click
        ' Unlike updateRow, no task GID is given to the dialog, only the shared timer.
        Dim nfrm As New FrmTimerModify
        nfrm.mTimer = mModuleMain.mTankTimer

        Try
            ' Binding stays suspended while the modal dialog is open; Finally resumes it and
            ' disposes the dialog on every path, including exceptions.
            xBindingSource1.SuspendBinding()
            If nfrm.ShowDialog = DialogResult.OK Then
                xBindingSource1.DataSource = mModuleMain.mTankTimer.mDSTankTimer.Config_Timer.Copy
                mBase.mAppLog.addUserLog(EMLogType.UserOperate, mModuleMain.getExtendKey, "创建了新定时任务")
            End If
        Catch ex As Exception
            mBase.mDebugLog.writerError("FrmTimer.Add", ex)
            MsgBox("添加定时任务时出现错误：" & ex.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
        Finally
            xBindingSource1.ResumeBinding()
            nfrm.Dispose()
        End Try
        Call checkControl()
    End Sub
    Private ReadOnly Property mCurrentRow As DSTimer.Config_TimerRow
        Get
            ' Callers test this for Nothing before use; otherwise it is the row behind the
            ' selected DataRowView of the bound copy.
            If xBindingSource1.Current Is Nothing Then Return Nothing
            Return CType(xBindingSource1.Current, DataRowView).Row
        End Get
    End Property

    Private Sub xBtnUpdate_Click(sender As System.Object, e As System.EventArgs) Handles xBtnUpdate.Click
        Call updateRow()
    End Sub
    Private Sub updateRow()
        ' The dialog is created before the selection check, so the early exit must dispose it.
        Dim nfrm As New FrmTimerModify
        If mCurrentRow Is Nothing Then
            MsgBox("请选择要修改的记录", MsgBoxStyle.OkOnly, mBase.appTitle)
            nfrm.Dispose()
            Exit Sub
        End If
        nfrm.mTimerGID = mCurrentRow.fGID
        nfrm.mTimer = mModuleMain.mTankTimer

        Try
            xBindingSource1.SuspendBinding()
            If nfrm.ShowDialog = DialogResult.OK Then
                xBindingSource1.DataSource = mModuleMain.mTankTimer.mDSTankTimer.Config_Timer.Copy
                mBase.mAppLog.addUserLog(EMLogType.System, mModuleMain.getExtendKey, "修改了定时任务" & nfrm.mTimerGID.ToString)
            End If
        Catch ex1 As ApplicationException
            mBase.mDebugLog.writerError("FrmTimer.Update", ex1, "多线程冲突")
        Catch ex As Exception
            mBase.mDebugLog.writerError("FrmTimer.Update", ex)
            MsgBox("修改定时任务时出现错误：" & ex.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
        Finally
            xBindingSource1.ResumeBinding()
            nfrm.Dispose()
        End Try
        Call checkControl()
    End Sub

    Private Sub xBtnDelete_Click(sender As System.Object, e As System.EventArgs) Handles xBtnDelete.Click
        If xBindingSource1.Current Is Nothing Then
            MsgBox("请选择要删除的记录", MsgBoxStyle.OkOnly, mBase.appTitle)
            Exit Sub
        End If
        ' Answering No leaves before binding is suspended or anything is deleted.
        If MsgBox("请确定要删除所选择的记录吗？", MsgBoxStyle.YesNo, mBase.appTitle) = Microsoft.VisualBasic.MsgBoxResult.No Then Exit Sub
        Try
            Dim row As DSTimer.Config_TimerRow = mCurrentRow
            xBindingSource1.SuspendBinding()
            mModuleMain.mTankTimer.deleteTimer(row)
            xBindingSource1.DataSource = mModuleMain.mTankTimer.mDSTankTimer.Config_Timer.Copy
        Catch ex As Exception
            mBase.mDebugLog.writerError("FrmTimer.Delete", ex)
            MsgBox("删除定时任务时出现错误：" & ex.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
        Finally
            xBindingSource1.ResumeBinding()
        End Try
        Call checkControl()
    End Sub

    Private Sub DataGridView1_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        checkControl()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Call updateRow()
    End Sub

    Private Sub DataGridView1_DataBindingComplete(sender As System.Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        ' Only Reset, ItemAdded and ItemChanged refill the computed columns; other change types,
        ' such as ItemDeleted, leave the cell text as it is.
        If e.ListChangedType = System.ComponentModel.ListChangedType.Reset OrElse e.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded OrElse e.ListChangedType = System.ComponentModel.ListChangedType.ItemChanged Then
            Dim fGID As Guid
            Dim row As DSTimer.Config_TimerRow
            Dim tme As New TMEnumProvider
            ' An ApplicationException ends the loop silently, and the remaining rows keep their
            ' earlier text; other exceptions propagate.
            Try
                For Each datarow As DataGridViewRow In DataGridView1.Rows
                    If datarow.Cells(xColumnGID.Index).Value IsNot Nothing Then
                        fGID = datarow.Cells(xColumnGID.Index).Value
                        ' The lookup uses the shared table, not the bound copy, so the text
                        ' reflects the live timer values.
                        row = mModuleMain.mTankTimer.mDSTankTimer.Config_Timer.FindByfGID(fGID)
                        If row IsNot Nothing Then
                            Dim gauge As GaugeBase = Nothing
                            Dim tank As TankBase = Nothing
                            ' The gauge dictionary is fetched again for every grid row.
                            Dim ges As Dictionary(Of Guid, GaugeBase) = mModuleMain.mTankFarm.getGaugeDict
                            If ges.ContainsKey(row.fObjGID) Then
                                gauge = ges.Item(row.fObjGID)
                                tank = gauge.mContextTank
                                ' For example, a gauge with address 3 on a tank named T1 shows
                                ' "T1-3"; an fObjGID that is not a known gauge gives an empty
                                ' cell.
                                datarow.Cells(xColumnObj.Index).Value = tank.mTankName & "-" & gauge.mAddress.ToString
                            Else
                                datarow.Cells(xColumnObj.Index).Value = ""
                            End If
                            datarow.Cells(xColumnTimerType.Index).Value = TMEnumProvider.getTimeTypeText(row.fTimerType)
                            datarow.Cells(xColumnStatusText.Index).Value = DalnoLix.Entity.EnumProvider.getStateText(row.fStatus)
                        End If
                    End If
                Next
            Catch ex1 As ApplicationException

            End Try

        End If
    End Sub

    Private Sub xBindingSource1_ListChanged(sender As Object, e As System.ComponentModel.ListChangedEventArgs) Handles xBindingSource1.ListChanged
        ' Wraps the list change type in a binding-complete argument so edits in the binding source
        ' also refresh the computed columns.
        DataGridView1_DataBindingComplete(DataGridView1, New DataGridViewBindingCompleteEventArgs(e.ListChangedType))
    End Sub

    Private Sub DataGridView1_DataError(sender As System.Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' Handling this event replaces the grid's default error dialog with a log entry and a
        ' plain message box.
        mBase.mDebugLog.writerError("FrmTimer.DataError", e.Exception)
        MsgBox(e.Exception.Message, MsgBoxStyle.OkOnly)
    End Sub

    Private Sub xCopyAdd_Click(sender As Object, e As System.EventArgs) Handles xCopyAdd.Click
        '复制添加
        Dim nfrm As New FrmTimerModify
        If mCurrentRow Is Nothing Then
            MsgBox("请选择要修改的记录", MsgBoxStyle.OkOnly, mBase.appTitle)
            nfrm.Dispose()
            Exit Sub
        End If
        ' The selected GID goes through copyGID, not mTimerGID as in updateRow; the log after OK
        ' reads mTimerGID back from the dialog.
        nfrm.copyGID(mCurrentRow.fGID)
        nfrm.mTimer = mModuleMain.mTankTimer
        Try
            xBindingSource1.SuspendBinding()
            If nfrm.ShowDialog = DialogResult.OK Then
                xBindingSource1.DataSource = mModuleMain.mTankTimer.mDSTankTimer.Config_Timer.Copy
                mBase.mAppLog.writeLog("复制添加了新定时任务" & nfrm.mTimerGID.ToString, mModuleMain.getExtendKey)
            End If
        Catch ex1 As ApplicationException
            ' Uses the same log source tag as updateRow, so copy-add errors are recorded under the
            ' update tag.
            mBase.mDebugLog.writerError("FrmTimer.Update", ex1, "多线程冲突")
        Catch ex As Exception
            mBase.mDebugLog.writerError("FrmTimer.Update", ex)
            MsgBox("复制添加新定时任务时出现错误：" & ex.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
        Finally
            xBindingSource1.ResumeBinding()
            nfrm.Dispose()
        End Try
        Call checkControl()
    End Sub

End Class

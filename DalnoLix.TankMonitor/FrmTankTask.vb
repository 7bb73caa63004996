' Lists tank tasks in a grid and lets the user create, end and delete tasks, set reminders on them
' and add flow views. The grid shows the task list through xBindingSource1. On load the form fills
' the grid and subscribes to task, reminder and global events. On close it removes exactly those
' handlers, so the two lists must stay in step. Handlers raised off the UI thread re-enter
' themselves through Invoke or BeginInvoke, and several do nothing while mBase.mHalt is set.
' checkControl recomputes button states after selection, data or rights changes.
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Entity

Partial Public Class FrmTankTask
	Inherits MaxFormBase
	''' <summary>
	''' Must be assigned before the form loads, because Load subscribes to its events without a null
	''' check; FormClosed does tolerate Nothing.
	''' </summary>
	Public mTask As TankTask

	''' <summary>
	''' Runs on every activation, so button states are also recomputed whenever the user returns to
	''' this form.
	''' </summary>
	Private Sub FrmTankTask_Activated(sender As Object, e As EventArgs) Handles Me.Activated
		If Not MyHub.mBase.mGlobalProperty.mMultiView Then
			Me.WindowState = FormWindowState.Maximized
		End If
		checkControl()
    End Sub

	Private Sub FrmTankTask_DockChanged(sender As Object, e As EventArgs) Handles Me.DockChanged

	End Sub


	''' <summary>
	''' Detaching here keeps the task and global event sources from holding on to this closed form
	''' and calling its handlers after its controls are disposed.
	''' </summary>
	Private Sub FrmTankTask_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
		If mTask IsNot Nothing Then
			RemoveHandler mTask.eTaskChanged, AddressOf taskChanged
			RemoveHandler mTask.eTaskLoadOrRefresh, AddressOf taskAddOrRemove
			RemoveHandler mTask.mTaskRemindManager.eTaskRemindBegin, AddressOf TaskRemindEvent
			RemoveHandler mTask.mTaskRemindManager.eTaskRemindChanged, AddressOf TaskRemindEvent
			RemoveHandler mTask.mTaskRemindManager.eTaskRemindEnd, AddressOf TaskRemindEvent
		End If

		If MyHub.mBase.mGlobalEvent IsNot Nothing Then
			RemoveHandler MyHub.mBase.mGlobalEvent.eBusyStatus, AddressOf systemExitEvent
			RemoveHandler MyHub.mBase.mGlobalEvent.globalStatusChange, AddressOf globalStatusChangeEvent
			RemoveHandler MyHub.mBase.mGlobalEvent.eUserRightChange, AddressOf userRightChange
		End If

	End Sub

	''' <summary>
	''' Unbinds the grid before disposal, so later changes to the task list no longer reach it.
	''' </summary>
	Private Sub FrmTankTask_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
		xDataGridView1.Visible = False
		xBindingSource1.DataSource = Nothing
	End Sub

	''' <summary>
	''' The grid is bound first, then events are subscribed, and then buttons are set from whichever
	''' row is current after binding.
	''' </summary>
	Private Sub FrmTankTask_Load(sender As Object, e As EventArgs) Handles Me.Load
		showData()

		AddHandler mTask.eTaskChanged, AddressOf taskChanged
		AddHandler mTask.eTaskLoadOrRefresh, AddressOf taskAddOrRemove
		AddHandler mTask.mTaskRemindManager.eTaskRemindBegin, AddressOf TaskRemindEvent
		AddHandler mTask.mTaskRemindManager.eTaskRemindChanged, AddressOf TaskRemindEvent
		AddHandler mTask.mTaskRemindManager.eTaskRemindEnd, AddressOf TaskRemindEvent

		AddHandler MyHub.mBase.mGlobalEvent.eBusyStatus, AddressOf systemExitEvent
		AddHandler MyHub.mBase.mGlobalEvent.globalStatusChange, AddressOf globalStatusChangeEvent
		AddHandler MyHub.mBase.mGlobalEvent.eUserRightChange, AddressOf userRightChange

		checkControl()
	End Sub
	Public Sub globalStatusChangeEvent(sender As Object, e As GlobalStatusChangedEventArgs)
	End Sub


	''' <summary>
	''' Uses a synchronous Invoke and closes the form only for the Closing busy status; other
	''' statuses are ignored.
	''' </summary>
	Public Sub systemExitEvent(e As BusyEventArgs)
		If Me.InvokeRequired Then
			Dim d As New BusyStatusEventHandler(AddressOf systemExitEvent)
			Me.Invoke(d, New Object() {e})
		Else
			If e.mBusyStatus = BusyStatusEnum.Closing Then
				Me.Close()
			End If
		End If
	End Sub

	''' <summary>
	''' Finds the row whose GID cell matches the task and rewrites only its expected-time cell. A
	''' finished task is shown with 0 seconds, which formats as "0分0秒". If no row matches, nothing
	''' changes.
	''' </summary>
	Public Sub TaskRemindEvent(pTask As TM_Data_TankTask, pRemind As TM_Data_TankTask_Remind)
		If MyHub.mBase.mHalt Then
		Else
			If Me.InvokeRequired Then
				Dim d As New DGTaskRemindEventHandler(AddressOf TaskRemindEvent)
				Me.BeginInvoke(d, New Object() {pTask, pRemind})
			Else
				For Each xRow As DataGridViewRow In Me.xDataGridView1.Rows
					If CType(xRow.Cells(xColumnfGID.Index).Value, Guid) = pTask.fGID Then
						If pTask.fStatus = DalnoLix.Contracts.Base.StatusEnum.Finish Then
							xRow.Cells(xColumnExpected.Index).Value = getExpectedTimeText(0)
						Else
							xRow.Cells(xColumnExpected.Index).Value = getExpectedTimeText(pRemind.fExpectedTimeSpan)
						End If
						Me.xDataGridView1.InvalidateRow(xRow.Index)
						Exit For
					End If
				Next
			End If
		End If
	End Sub


	Private Function getExpectedTimeText(pExpectedValue As Integer?) As String
		' Nothing means no expected time is known and yields the not-started text.
		If pExpectedValue Is Nothing Then
			Return "未开始"
		Else
			' The value is in seconds. From one hour up it shows hours to two places, for example
			' 5400 gives "1.50小时". Otherwise it shows minutes and seconds, for example 125 gives
			' "2分5秒".
			Dim xTime As New TimeSpan(0, 0, pExpectedValue.Value)
			' The boundary is inclusive: 3600 seconds gives "1.00小时", while 3599 gives "59分59秒".
			If xTime.TotalHours >= 1 Then
				Return xTime.TotalHours.ToString("N2") & "小时"
			Else
				Return xTime.Minutes & "分" & xTime.Seconds & "秒"
			End If
		End If

	End Function

	''' <summary>
	''' Replaces the whole bound list with a freshly fetched one rather than updating rows in place.
	''' </summary>
	Private Sub showData()
		xBindingSource1.DataSource = MyHub.mModuleMain.mTankTask.getTankTaskList()
	End Sub

	''' <summary>
	''' A changed task only repaints the grid; the list is not fetched again.
	''' </summary>
	Private Sub taskChanged(pTask As TM_Data_TankTask)
		If MyHub.mBase.mHalt Then
		Else
			If Me.InvokeRequired Then
				Dim d As New DGTaskChangedEventHandler(AddressOf taskChanged)
				Me.BeginInvoke(d, New Object() {pTask})
			Else
				xDataGridView1.Refresh()
			End If
		End If
	End Sub

	''' <summary>
	''' Adding or removing tasks changes the row set, so the list is fetched again and rebound. The
	''' empty argument array matches this method's parameterless delegate.
	''' </summary>
	Private Sub taskAddOrRemove()
		If MyHub.mBase.mHalt Then
		Else
			If Me.InvokeRequired Then
				Dim d As New DGTaskAddRemoveEventHandler(AddressOf taskAddOrRemove)
				Me.BeginInvoke(d, New Object() {})
			Else
				xBindingSource1.DataSource = MyHub.mModuleMain.mTankTask.getTankTaskList()
				xDataGridView1.Refresh()
			End If
		End If
	End Sub

	''' <summary>
	''' The defaults enable only New. End, Delete and Remind are enabled only for a current task
	''' whose status is Begin. The setControlEnable and disableIfLessThenAdvanced calls run only
	''' when a task is selected. While halted, no button is touched.
	''' </summary>
	Private Sub checkControl()
		If Not MyHub.mBase.mHalt Then
			xBtnNewTask.Enabled = True
			xbtnEndTask.Enabled = False
			xBtnDelete.Enabled = False
			xRemind.Enabled = False
			Dim xTask As TM_Data_TankTask = getDataRowByViewRow()
			If xTask IsNot Nothing Then
				If xTask.fStatus = DalnoLix.Contracts.Base.StatusEnum.Begin Then
					xbtnEndTask.Enabled = True
					xBtnDelete.Enabled = True
					xRemind.Enabled = True
				End If
				MyHub.mBase.setControlEnable(xBtnNewTask, False)
				MyHub.mBase.setControlEnable(xbtnEndTask, False)
				MyHub.mBase.setControlEnable(xBtnDelete, False)
				MyHub.mBase.setControlEnable(xRemind, False)
				MyHub.mBase.mSNControler.disableIfLessThenAdvanced(xRemind, "")
			End If
		End If
	End Sub

	Public Sub suspendBinding()
	End Sub
	Public Sub resumeBinding()
		If MyHub.mBase.mHalt Then Return
	End Sub

	''' <summary>
	''' Rebinds and recomputes buttons after the task form returns, then writes a user log entry
	''' whatever the form's outcome.
	''' </summary>
	Private Sub xBtnNewTask_Click(sender As Object, e As EventArgs) Handles xBtnNewTask.Click
		mTask.showTaskForm(String.Empty)
		showData()
		checkControl()
		MyHub.mBase.mAppLog.addUserLog(EMLogType.Add, MyHub.mModuleMain.getExtendKey(), "创建了新作业")

	End Sub


	''' <summary>
	''' A finished task is rejected before any confirmation. The log entry and rebinding happen only
	''' when endTask reports success, but buttons are recomputed either way.
	''' </summary>
	Private Sub xbtnEndTask_Click(sender As Object, e As EventArgs) Handles xbtnEndTask.Click
		If xDataGridView1.CurrentRow Is Nothing Then Return
		Dim xDataTask As TM_Data_TankTask = getDataRowByViewRow()
		If xDataTask Is Nothing Then
			MsgBox("请选择要结束的作业", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
		Else
			If xDataTask.fStatus = DalnoLix.Contracts.Base.StatusEnum.Finish Then
				MsgBox("当前作业已结束.", MsgBoxStyle.OkOnly, MyHub.mModuleMain.getExtendName)
				Return
			Else
				If MsgBox("是否要结束此作业。", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
					Exit Sub
				End If
				If mTask.endTask(xDataTask, False) Then
					MyHub.mBase.mAppLog.addUserLog(EMLogType.Modify, MyHub.mModuleMain.getExtendKey(), "结束了作业")
					showData()
				End If
				checkControl()
			End If
		End If
	End Sub

	''' <summary>
	''' Returns Nothing when there is no current row or its bound item is not a TM_Data_TankTask;
	''' the button handlers treat that as no selection.
	''' </summary>
	Private Function getDataRowByViewRow() As TM_Data_TankTask
		If xDataGridView1.CurrentRow Is Nothing Then Return Nothing
		If TypeOf xDataGridView1.CurrentRow.DataBoundItem Is TM_Data_TankTask Then
			Return xDataGridView1.CurrentRow.DataBoundItem
		Else
			Return Nothing
		End If
	End Function

	Private Sub xBtnDelete_Click(sender As Object, e As EventArgs) Handles xBtnDelete.Click
		If xDataGridView1.CurrentRow Is Nothing Then Return
		Dim xDataTask As TM_Data_TankTask = getDataRowByViewRow()
		If xDataTask Is Nothing Then
			MsgBox("请选择要删除的作业", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
		Else
			If MsgBox("是否要删除此作业。", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
				Exit Sub
			End If
			' A non-empty context GID marks a linked task, so the user is asked a second time
			' before deleting.
			If xDataTask.fContextGID <> Guid.Empty Then
				If MsgBox("当前作业有关联作业，必须一起删除，是否继续？", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
					Exit Sub
				End If
			End If
			' Unlike ending or reminding, this path does not call showData, so the grid is not
			' rebound here.
			mTask.deleteTask(xDataTask)
			checkControl()
			MyHub.mBase.mAppLog.addUserLog(EMLogType.Del, MyHub.mModuleMain.getExtendKey(), "删除作业")
		End If

	End Sub

	Private Sub xDataGridView1_Click(sender As Object, e As EventArgs)
		checkControl()
	End Sub

	Private Sub xDataGridView1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles xDataGridView1.DataBindingComplete
		' Fills the task-type text column in code for every row whenever the list is reset or an
		' item is added, changed, deleted or moved.
		If (e.ListChangedType = System.ComponentModel.ListChangedType.Reset Or e.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded Or e.ListChangedType = System.ComponentModel.ListChangedType.ItemChanged Or e.ListChangedType = System.ComponentModel.ListChangedType.ItemDeleted Or e.ListChangedType = System.ComponentModel.ListChangedType.ItemMoved) Then
			'需要重新设置的部分
			For Each xRow As DataGridViewRow In xDataGridView1.Rows
				' The cell value goes through CInt and is then converted to the enum.
				Dim xTaskType As EMTankTask = CInt(xRow.Cells(xColumnFTaskType.Index).Value)
				xRow.Cells(xColumnTaskTypeText.Index).Value = TMEnumProvider.getTankTaskTypeText(xTaskType)
			Next
		End If
	End Sub

	Private Sub xDataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView1.CellContentClick
		' Clicking the context cell moves the selection to the linked task's row in the same
		' column. An empty GID means there is no linked task, and nothing happens.
		If e.ColumnIndex = xColumnContext.Index Then
			Dim xContextGID As Guid = xDataGridView1.Rows(e.RowIndex).Cells(fContextGID.Index).Value
			If xContextGID = Guid.Empty Then Exit Sub
			For Each xRow As DataGridViewRow In xDataGridView1.Rows
				If CType(xRow.Cells(xColumnfGID.Index).Value, Guid) = xContextGID Then
					xDataGridView1.CurrentCell = xRow.Cells(e.ColumnIndex)
					xRow.Selected = True
					Exit For
				End If
			Next
			checkControl()
		End If
	End Sub

	Private Sub xAddFlowView_Click(sender As Object, e As EventArgs) Handles xAddFlowView.Click
		If xDataGridView1.CurrentRow Is Nothing Then Return
		Dim xTask As TM_Data_TankTask = getDataRowByViewRow()
		If xTask Is Nothing Then
			MsgBox("请选择要加入的罐的作业记录", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
		Else
			' Passes the selected task's tank name and task type to the tank view.
			MyHub.mModuleMain.mTankView.addTankFlowView(xTask.fTankName, xTask.fTaskType)
		End If
	End Sub

	Private Sub xRemind_Click(sender As Object, e As EventArgs) Handles xRemind.Click
		If xDataGridView1.CurrentRow Is Nothing Then Return
		Dim xTask As TM_Data_TankTask = getDataRowByViewRow()
		If xTask Is Nothing Then
			MsgBox("请选择要设置提醒的作业", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
			Exit Sub
		Else
			' Finished tasks are rejected before the reminder editor opens. After editing, the
			' list is rebound and buttons are recomputed.
			If xTask.fStatus = DalnoLix.Contracts.Base.StatusEnum.Finish Then
				MsgBox("当前作业已结束,无法再设置提醒.", MsgBoxStyle.OkOnly, MyHub.mModuleMain.getExtendName)
				Exit Sub
			End If
			MyHub.mModuleMain.mTankTask.mTaskRemindManager.modifyRemind(xTask)
			showData()
			checkControl()
			MyHub.mBase.mAppLog.addUserLog(EMLogType.Modify, MyHub.mModuleMain.getExtendKey(), "修改了作业的提醒设置")
		End If
	End Sub

	Private Sub userRightChange(sender As Object, e As EventArgs)
		' BeginInvoke does not wait for the UI thread, so the raising thread is not blocked while
		' buttons are recomputed.
		If Me.InvokeRequired Then
			Dim d As New EventHandler(AddressOf userRightChange)
			Me.BeginInvoke(d, New Object() {sender, e})
		Else
			checkControl()
		End If
	End Sub

	''' <summary>
	''' Logs each grid data error and also shows its message to the user.
	''' </summary>
	Private Sub xDataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles xDataGridView1.DataError
		MyHub.mBase.mDebugLog.writerError(sender, e.Exception)
		MsgBox(e.Exception.Message, MsgBoxStyle.Critical, MyHub.mBase.appTitle)
	End Sub

End Class

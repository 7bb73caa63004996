' Lists tank tasks in a grid, bound through xBindingSource1 to the list from
' mModuleMain.mTankTask.getTankTaskList, and lets the user create, end, delete or set reminders on
' the selected task. The Load handler calls run, which binds the data, subscribes to task,
' reminder and user-right events, and then sets the button states. Event handlers can be raised
' off the UI thread, so each one re-posts itself with BeginInvoke and does nothing while
' mBase.mHalt is set. After each action or grid click, checkControl recomputes which buttons apply
' to the current row. breakEvent undoes the subscriptions, and Disposed hides the grid and clears
' its data source.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Public Class UCTankTask


    ''' <summary>
    ''' Task manager supplied from outside; bindEvent, the button handlers and breakEvent use it, so
    ''' it must be set before Load runs.
    ''' </summary>
    Public mTask As TankTask
    ''' <summary>
    ''' The task form is modal from this handler's point of view; the list is rebound only after
    ''' showTaskForm returns, so a task created there appears straight away.
    ''' </summary>
    Private Sub xBtnNewTask_Click(sender As Object, e As EventArgs) Handles xBtnNewTask.Click
        mTask.showTaskForm(String.Empty)
        showData()
        checkControl()
        mBase.mAppLog.addUserLog(EMLogType.MainViewChanged, mModuleMain.getExtendKey, "创建了新作业")
    End Sub

    Private Sub xRemind_Click(sender As Object, e As EventArgs) Handles xRemind.Click
        If Me.xDataGridView1.CurrentRow Is Nothing Then
            Exit Sub
        Else
            ' The selected task comes from the row's bound item, not from the cells, so a row
            ' bound to some other object type yields Nothing and the prompt.
            Dim r As TM_Data_TankTask = getDataRowByViewRow()
            If r Is Nothing Then
                MsgBox("请选择要设置提醒的作业", MsgBoxStyle.OkOnly, mBase.appTitle)
                Return
            End If
            ' Deleted and closed tasks are refused before the reminder manager is called; every
            ' other status reaches modifyRemind.
            If r.fStatus = DalnoLix.Contracts.Base.StatusEnum.Deleted Then
                MsgBox("当前作业已作废,无法再设置提醒.", MsgBoxStyle.OkOnly, mModuleMain.getExtendName)
                Return
            ElseIf r.fStatus = DalnoLix.Contracts.Base.StatusEnum.Closed Then
                MsgBox("当前作业已结束,无法再设置提醒.", MsgBoxStyle.OkOnly, mModuleMain.getExtendName)
                Return
            Else
                mModuleMain.mTankTask.mTaskRemindManager.modifyRemind(r)
                showData()
                checkControl()
                mBase.mAppLog.addUserLog(EMLogType.DataEdited, mModuleMain.getExtendKey, "修改了作业的提醒设置")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends the selected task after a confirmation whose wording depends on whether its tank still
    ''' reports flow.
    ''' </summary>
    Private Sub xbtnEndTask_Click(sender As Object, e As EventArgs) Handles xbtnEndTask.Click
        If xDataGridView1.CurrentRow Is Nothing Then
            Exit Sub
        Else
            Dim r As TM_Data_TankTask = getDataRowByViewRow()
            If r Is Nothing Then
                MsgBox("请选择要结束的作业", MsgBoxStyle.OkOnly, mBase.appTitle)
                Return
            End If
            If r.fStatus = DalnoLix.Contracts.Base.StatusEnum.Deleted Then
                MsgBox("当前作业已作废.", MsgBoxStyle.OkOnly, mModuleMain.getExtendName)
                Return
            ElseIf r.fStatus = DalnoLix.Contracts.Base.StatusEnum.Closed Then
                MsgBox("当前作业已结束.", MsgBoxStyle.OkOnly, mModuleMain.getExtendName)
                Return
            Else
                ' If the task's tank GID is not found in the tank farm, no prompt is shown and the
                ' task is not ended; only checkControl runs.
                Dim Tank As TankBase = mModuleMain.mTankFarm.getTank(r.fTankGID)
                If Not Tank Is Nothing Then
                    If Tank.mHasFlow Then
                        Dim v = MsgBox("当前罐还有流速，处于作业状态，请确定是否要立即结束作业?", MsgBoxStyle.YesNo, mBase.appTitle)
                        If v = MsgBoxResult.No Then
                            Return
                        End If
                    Else
                        Dim v = MsgBox("是否要结束此作业?", MsgBoxStyle.YesNo, mBase.appTitle)
                        If v = MsgBoxResult.No Then
                            Return
                        End If
                    End If
                    ' The False argument is passed through to endTask unchanged; the grid is
                    ' rebound and the action logged only when endTask reports success.
                    Dim ret = mTask.endTask(r, False)
                    If ret Then
                        mBase.mAppLog.addUserLog(EMLogType.DataEdited, mModuleMain.getExtendKey, "结束了作业")
                        showData()
                    End If
                End If
                ' Runs whether or not the task was ended, so the buttons always match the current
                ' row afterwards.
                checkControl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike ending, deletion is offered for tasks of any status, though checkControl enables this
    ''' button only for Normal ones.
    ''' </summary>
    Private Sub xBtnDelete_Click(sender As Object, e As EventArgs) Handles xBtnDelete.Click
        If Me.xDataGridView1.CurrentRow Is Nothing Then
            Exit Sub
        Else
            Dim r As TM_Data_TankTask = getDataRowByViewRow()
            If r Is Nothing Then
                MsgBox("请选择要删除的作业", MsgBoxStyle.OkOnly, mBase.appTitle)
                Return
            End If
            Dim Tank As TankBase = mModuleMain.mTankFarm.getTank(r.fTankGID)
            If Not Tank Is Nothing Then
                If Tank.mHasFlow Then
                    Dim v = MsgBox("当前罐还有流速，处于作业状态，请确定是否要删除此作业?", MsgBoxStyle.YesNo, mBase.appTitle)
                    If v = MsgBoxResult.No Then
                        Return
                    End If
                Else
                    Dim v = MsgBox("是否要删除此作业?", MsgBoxStyle.YesNo, mBase.appTitle)
                    If v = MsgBoxResult.No Then
                        Return
                    End If
                End If
                ' A non-empty fContextGID marks a linked task, so a second confirmation is
                ' required because both are removed together.
                If Not r.fContextGID = Guid.Empty Then
                    Dim vi = MsgBox("当前作业有关联作业，必须一起删除，是否继续？", MsgBoxStyle.YesNo, mBase.appTitle)
                    If vi = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
                mTask.deleteTask(r)
                checkControl()
                mBase.mAppLog.addUserLog(EMLogType.DataDeleted, mModuleMain.getExtendKey, "删除作业")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the task's tank name and type to the tank view so that tank's flow is added to its
    ''' flow display.
    ''' </summary>
    Private Sub xAddFlowView_Click(sender As Object, e As EventArgs) Handles xAddFlowView.Click
        If xDataGridView1.CurrentRow Is Nothing Then
            Exit Sub
        Else
            Dim r As TM_Data_TankTask = getDataRowByViewRow()
            If r Is Nothing Then
                MsgBox("请选择要加入的罐的作业记录", MsgBoxStyle.OkOnly, mBase.appTitle)
                Return
            Else
                mModuleMain.mTankView.addTankFlowView(r.fTankName, r.fTaskType)
            End If
        End If

    End Sub

    Private Sub UCTankTask_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        disposeMe()
    End Sub

    ''' <summary>
    ''' Set to True only after run completes in the Load handler.
    ''' </summary>
    Public Property mLoaded As Boolean

    ''' <summary>
    ''' Must run once per load; repeated calls would add duplicate handlers, and each task change
    ''' would then refresh the grid several times.
    ''' </summary>
    Public Sub bindEvent()
        AddHandler Me.mTask.eTaskChanged, AddressOf taskChanged
        AddHandler Me.mTask.eTaskLoadOrRefresh, AddressOf taskAddOrRemove
        AddHandler mTask.mTaskRemindManager.eTaskRemindBegin, AddressOf TaskRemindEvent
        AddHandler mTask.mTaskRemindManager.eTaskRemindChanged, AddressOf TaskRemindEvent
        AddHandler mTask.mTaskRemindManager.eTaskRemindEnd, AddressOf TaskRemindEvent
        AddHandler mBase.mGlobalEvent.eUserRightChange, AddressOf userRightChange
    End Sub

    ''' <summary>
    ''' The task and reminder handlers are removed only while mTask exists, but the user-right
    ''' handler is always removed, since it hangs on the global event source.
    ''' </summary>
    Public Sub breakEvent()
        If Not Me.mTask Is Nothing Then
            RemoveHandler Me.mTask.eTaskChanged, AddressOf taskChanged
            RemoveHandler Me.mTask.eTaskLoadOrRefresh, AddressOf taskAddOrRemove
            RemoveHandler mTask.mTaskRemindManager.eTaskRemindBegin, AddressOf TaskRemindEvent
            RemoveHandler mTask.mTaskRemindManager.eTaskRemindChanged, AddressOf TaskRemindEvent
            RemoveHandler mTask.mTaskRemindManager.eTaskRemindEnd, AddressOf TaskRemindEvent
        End If
        RemoveHandler mBase.mGlobalEvent.eUserRightChange, AddressOf userRightChange
    End Sub

    ''' <summary>
    ''' Hiding the grid first and then dropping the data source keeps it from redrawing against a
    ''' list that is being released.
    ''' </summary>
    Public Sub disposeMe()
        Me.xDataGridView1.Visible = False
        Me.xBindingSource1.DataSource = Nothing
    End Sub

    Public Property mHalt As Boolean

    ''' <summary>
    ''' Order matters: data is bound before events are hooked, and checkControl reads the current
    ''' row that the binding creates.
    ''' </summary>
    Public Sub run()
        showData()
        bindEvent()
        checkControl()
    End Sub

    ''' <summary>
    ''' Finds the grid row whose hidden GID cell equals the task's fGID and rewrites only its
    ''' expected-time cell, stopping at the first match.
    ''' </summary>
    Public Sub TaskRemindEvent(pTask As TM_Data_TankTask, pRemind As TM_Data_TankTask_Remind)
        If mBase.mHalt Then
            Exit Sub
        End If
        If Me.InvokeRequired Then
            Dim d As DGTaskRemindEventHandler = New DGTaskRemindEventHandler(AddressOf TaskRemindEvent)
            Me.BeginInvoke(d, New Object() {pTask, pRemind})
        Else
            For Each r As DataGridViewRow In xDataGridView1.Rows
                ' Cells without a Guid value count as Guid.Empty, so an empty or unbound row never
                ' matches a real task.
                Dim fGID As Guid = If(TypeOf r.Cells(Me.xColumnfGID.Index).Value Is Guid, DirectCast(r.Cells(Me.xColumnfGID.Index).Value, Guid), Guid.Empty)
                If fGID = pTask.fGID Then
                    If pTask.fStatus = DalnoLix.Contracts.Base.StatusEnum.Closed Then
                        ' A closed task shows zero seconds: getExpectedTimeText(0) builds a zero
                        ' TimeSpan, TotalHours is 0, so the minutes-and-seconds branch gives 0
                        ' minutes 0 seconds.
                        r.Cells(Me.xColumnExpected.Index).Value = getExpectedTimeText(0)
                    Else
                        r.Cells(Me.xColumnExpected.Index).Value = getExpectedTimeText(pRemind.fExpectedTimeSpan)
                    End If
                    xDataGridView1.InvalidateRow(r.Index)
                    Return
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Turns a count of seconds into display text. From one hour on it shows total hours to two
    ''' decimals, e.g. 5400 -&gt; "1.50小时"; otherwise minutes and seconds, e.g. 750 -&gt; "12分30秒".
    ''' No value means the task has not started and gives "未开始".
    ''' </summary>
    Private Function getExpectedTimeText(pExpectedValue As Integer?) As String
        If pExpectedValue.HasValue Then
            ' The nullable is converted to a plain integer of seconds here; this is reached only
            ' when HasValue is true.
            Dim t As New TimeSpan(0, 0, pExpectedValue)
            If t.TotalHours >= 1 Then
                Return t.TotalHours.ToString("N2") & "小时"
            Else
                Return t.Minutes & "分" & t.Seconds & "秒"
            End If
        Else
            Return "未开始"
        End If
    End Function

    ''' <summary>
    ''' Replaces the whole data source, which raises a Reset list change and so re-fills the task
    ''' type text column.
    ''' </summary>
    Private Sub showData()
        Dim lst = mModuleMain.mTankTask.getTankTaskList
        xBindingSource1.DataSource = lst
    End Sub

    ''' <summary>
    ''' Only repaints the grid; the list and row order stay the same, so in-place edits to bound
    ''' task objects become visible.
    ''' </summary>
    Private Sub taskChanged(pTask As TM_Data_TankTask)
        If mBase.mHalt Then
            Exit Sub
        End If
        If Me.InvokeRequired Then
            Dim d As DGTaskChangedEventHandler = New DGTaskChangedEventHandler(AddressOf taskChanged)
            Me.BeginInvoke(d, New Object() {pTask})
        Else
            Me.xDataGridView1.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Raised when tasks are loaded or refreshed; the list is fetched again because items may have
    ''' been added or removed.
    ''' </summary>
    Private Sub taskAddOrRemove()
        If mBase.mHalt Then
            Exit Sub
        End If
        If Me.InvokeRequired Then
            Dim d As DGTaskAddRemoveEventHandler = New DGTaskAddRemoveEventHandler(AddressOf taskAddOrRemove)
            Me.BeginInvoke(d, New Object() {})
        Else
            Dim lst = mModuleMain.mTankTask.getTankTaskList
            ' The position is moved to the first item before the new list is assigned, so the
            ' current row does not point past the end of a shorter list.
            xBindingSource1.Position = 0
            xBindingSource1.DataSource = lst
            Me.xDataGridView1.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' All buttons start from a known state: New is always on and the row actions off, and the row
    ''' actions are switched on only for a selected task whose status is Normal.
    ''' </summary>
    Private Sub checkControl()
        If mBase.mHalt Then
            Exit Sub
        End If
        Me.xBtnNewTask.Enabled = True
        Me.xbtnEndTask.Enabled = False
        Me.xBtnDelete.Enabled = False
        Me.xRemind.Enabled = False
        Dim r As TM_Data_TankTask = getDataRowByViewRow()
        If Not r Is Nothing Then
            If r.fStatus = DalnoLix.Contracts.Base.StatusEnum.Normal Then
                Me.xbtnEndTask.Enabled = True
                Me.xBtnDelete.Enabled = True
                Me.xRemind.Enabled = True
            End If
            ' These calls run only when a task row is selected and come after the status check, so
            ' whatever mBase and mSNControler decide is the final state of each button.
            mBase.setControlEnable(xBtnNewTask, False)
            mBase.setControlEnable(xbtnEndTask, False)
            mBase.setControlEnable(xBtnDelete, False)
            mBase.setControlEnable(xRemind, False)
            mBase.mSNControler.disableIfLessThenAdvanced(xRemind, "")
        End If
    End Sub

    ''' <summary>
    ''' Returns the task bound to the current row, or Nothing when there is no current row or its
    ''' bound item is not a TM_Data_TankTask.
    ''' </summary>
    Private Function getDataRowByViewRow() As TM_Data_TankTask
        If Me.xDataGridView1.CurrentRow Is Nothing Then
            Return Nothing
        ElseIf TypeOf Me.xDataGridView1.CurrentRow.DataBoundItem Is TM_Data_TankTask Then
            Return CType(Me.xDataGridView1.CurrentRow.DataBoundItem, TM_Data_TankTask)
        Else
            Return Nothing
        End If
    End Function

    Public Sub suspendBinding()

    End Sub

    ''' <summary>
    ''' Does nothing beyond the mHalt check.
    ''' </summary>
    Public Sub resumeBinding()
        If mBase.mHalt Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' A change in user rights affects which buttons are allowed, so the button states are
    ''' recomputed on the UI thread.
    ''' </summary>
    Private Sub userRightChange(sender As Object, e As EventArgs)
        If Me.InvokeRequired Then
            Dim d As EventHandler = New EventHandler(AddressOf userRightChange)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            checkControl()
        End If
    End Sub

    ''' <summary>
    ''' Binding errors are written to the debug log and then shown to the user instead of letting
    ''' the grid raise its default error dialog.
    ''' </summary>
    Private Sub xDataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles xDataGridView1.DataError
        mBase.mDebugLog.writerError(sender, e.Exception)
        MsgBox(e.Exception.Message, MsgBoxStyle.Critical, mBase.appTitle)
    End Sub

    ''' <summary>
    ''' Fills the display-only task type column from each row's numeric type cell; it is also called
    ''' by hand from ListChanged with a synthesized argument.
    ''' </summary>
    Private Sub xDataGridView1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles xDataGridView1.DataBindingComplete
        If Me.xDataGridView1.InvokeRequired Then
            Me.xDataGridView1.Invoke(New DataGridViewBindingCompleteEventHandler(AddressOf xDataGridView1_DataBindingComplete), sender, e)
        Else
            ' Covers resets and single-item adds, changes, deletes and moves; other change kinds
            ' leave the text column untouched.
            If e.ListChangedType = ComponentModel.ListChangedType.Reset OrElse e.ListChangedType = ComponentModel.ListChangedType.ItemAdded OrElse e.ListChangedType = ComponentModel.ListChangedType.ItemChanged OrElse e.ListChangedType = ComponentModel.ListChangedType.ItemDeleted OrElse e.ListChangedType = ComponentModel.ListChangedType.ItemMoved Then
                For Each r As DataGridViewRow In xDataGridView1.Rows
                    ' The type cell holds an integer that is cast to EMTankTask before its display
                    ' text is looked up.
                    Dim fTaskType As EMTankTask = CInt(r.Cells(Me.xColumnFTaskType.Index).Value)
                    r.Cells(Me.xColumnTaskTypeText.Index).Value = TMEnumProvider.getTankTaskTypeText(fTaskType)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Forwards every list change to the binding-complete handler, so the type text stays in step
    ''' when items change without a full rebind.
    ''' </summary>
    Private Sub xBindingSource1_ListChanged(sender As Object, e As ComponentModel.ListChangedEventArgs) Handles xBindingSource1.ListChanged
        xDataGridView1_DataBindingComplete(xDataGridView1, New DataGridViewBindingCompleteEventArgs(e.ListChangedType))
    End Sub

    Private Sub xDataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView1.CellContentClick
        ' Only the locate-link button column reacts. An empty fContextGID means no linked task.
        ' Otherwise the first row with that fGID becomes the current row.
        If e.ColumnIndex = xColumnContext.Index Then
            ' Reads the linked GID from the clicked row itself; an empty GID exits before any
            ' selection changes.
            Dim fContextGID As Guid = xDataGridView1.Rows(e.RowIndex).Cells(Me.fContextGID.Index).Value
            If fContextGID = Guid.Empty Then
                Exit Sub
            End If
            For Each r As DataGridViewRow In xDataGridView1.Rows
                Dim fGID As Guid = If(TypeOf r.Cells(Me.xColumnfGID.Index).Value Is Guid, DirectCast(r.Cells(Me.xColumnfGID.Index).Value, Guid), Guid.Empty)
                If fGID = fContextGID Then
                    xDataGridView1.CurrentCell = r.Cells(e.ColumnIndex)
                    r.Selected = True
                    Exit For
                End If
            Next
            ' Runs after any click on the link column, so the buttons reflect whichever row is
            ' current afterwards.
            checkControl()
        End If
    End Sub

    ''' <summary>
    ''' A click on the grid may change the current row, so the button states are recomputed.
    ''' </summary>
    Private Sub xDataGridView1_Click(sender As Object, e As EventArgs) Handles xDataGridView1.Click
        checkControl()
    End Sub

    ''' <summary>
    ''' mLoaded becomes True only after run has bound the data and events, so code that checks it
    ''' sees a fully set-up control.
    ''' </summary>
    Private Sub UCTankTask_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.run()
        mLoaded = True
    End Sub

    ''' <summary>
    ''' Removes this control from the bottom dock area of the main form; the event handlers stay in
    ''' place until breakEvent is called.
    ''' </summary>
    Private Sub xClose_Click(sender As Object, e As EventArgs) Handles xClose.Click
        globalMainFormAdapter.removeBottomDockControl(Me)
    End Sub


End Class

' These handlers record the lifecycle of a task for the selected tank: starting it, calculating
' readings, completing it and cancelling it. Each record handler drops the task held in mTask and
' reloads the tank's latest task with getLastTaskFromDB, keyed by mConfig.mOwnerGID and
' xTank.SelectedValue. It then moves that task to Start, Close or Cancel and stores it with
' saveTask. Starting attaches a before snapshot and completing attaches an after snapshot, and
' each snapshot's fMainGID is set to the task's fGID. A handler that reaches its end calls
' checkControl; failures show a message box and return before that.
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.AddView
Imports Lorvinix.ShareModuleV200

Partial Public Class FMCalc
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub xRecord1_Click(sender As Object, e As EventArgs) Handles xRecord1.Click
        ' This clears any task left from an earlier click, so the task used below always comes
        ' from the database or from createNewTask.
        If mTask IsNot Nothing Then
            mTask = Nothing
        End If
        ' On resultFail the handler returns at once, so no snapshot is made and checkControl is
        ' not run.
        Dim Qresult = mTaskManager.getLastTaskFromDB(mConfig.mOwnerGID, xTank.SelectedValue)
        If Qresult.mResult = EMSuccessFail.resultFail Then
            MsgBox(Qresult.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Exit Sub
        End If

        ' resultDoNothing means the tank has no task yet, so a new one is created. Any other result
        ' reuses the latest task while it is still at Start. A closed or cancelled task gets a new
        ' task instead.
        If Qresult.mResult = EMSuccessFail.resultDoNothing Then
            Dim Cresult = createNewTask()
            If Cresult.mResult <> EMSuccessFail.resultSuccess Then
                MsgBox(Cresult.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Exit Sub
            End If
            mTask = Cresult.mValue
            Cresult = Nothing
        Else
            mTask = Qresult.mValue
            ' A task still at Start is reused as it is, and its begin snapshot link and its
            ' selections are overwritten below.
            If mTask.fStatus <> StatusEnum.Start Then
                Dim Cresult = createNewTask()
                If Cresult.mResult <> EMSuccessFail.resultSuccess Then
                    MsgBox(Cresult.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    Exit Sub
                End If
                mTask = Cresult.mValue
                Cresult = Nothing
            End If
        End If

        With mTask
            ' The new snapshot and the task are linked both ways: the task keeps its fSnapeGID as
            ' fBeginSubGID, and the snapshot gets the task's fGID as fMainGID.
            Dim ckresult = createBeforeSnape()
            If ckresult.mResult <> EMSuccessFail.resultSuccess Then
                MsgBox(ckresult.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Exit Sub
            Else
                .fBeginSubGID = ckresult.mValue.fSnapeGID
                ckresult.mValue.fMainGID = .fGID
                .mBeginSnapeData = ckresult.mValue
            End If
            ckresult = Nothing

            ' All four selections are required when starting. The first empty one shows its prompt
            ' and returns before saveTask, so nothing is stored for this click.
            If xTaskObject.SelectedIndex < 0 Then
                MsgBox("请选择作业单位选项", MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Exit Sub
            End If
            .fTaskObject = xTaskObject.Text
            If String.IsNullOrEmpty(xTankOilStatus.Text) Then
                MsgBox("请选择油罐油品状态选项", MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Exit Sub
            End If
            .fUserData1 = xTankOilStatus.Text
            If String.IsNullOrEmpty(xStoreType.Text) Then
                MsgBox("请选择储油类型选项", MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Exit Sub
            End If
            .fUserData2 = xStoreType.Text
            If String.IsNullOrEmpty(xBaoShui.Text) Then
                MsgBox("请选择是否保税选项", MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Exit Sub
            End If
            .fUserData3 = xBaoShui.Text
            If xUserTasks.SelectedIndex < 0 Then
                MsgBox("请选择作业内容选项", MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Exit Sub
            End If
            ' The selected item carries both the display name and the EMTankTask kind, and the
            ' kind decides below whether the task finishes in this one step.
            Dim ptype As UserTaskType = xUserTasks.SelectedValue
            .fTaskUserType = ptype.mUserTaskName
            .fTaskType = ptype.mTaskType
            ' A one-step task reuses its begin snapshot and operator as its end values and is
            ' saved directly as Close, so it never waits for xRecord2. Any other kind is saved at
            ' Start and stays open for completion or cancellation.
            If .fTaskType = EMTankTask.otherOneStepTask Then
                .fEndSubGID = .fBeginSubGID
                .fEndOperator = .fBeginOperator
                .fEndTime = Now()
                .fStatus = StatusEnum.Close
            Else
                .fStatus = StatusEnum.Start
            End If
            ' When the save fails, the message is shown but the code still falls through to
            ' checkControl.
            Dim rSave = mTaskManager.saveTask(mTask)
            If rSave.mResult <> EMSuccessFail.resultSuccess Then
                MsgBox(rSave.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                If mTask.fTaskType = EMTankTask.otherOneStepTask Then
                    xHelp.Text = "已成功记录作业数据"
                Else
                    xHelp.Text = "已成功开始作业数据记录"
                End If
            End If
            rSave = Nothing
        End With
        Qresult = Nothing
        checkControl()
    End Sub

    Private Sub xGetReal2_Click(sender As Object, e As EventArgs) Handles xGetReal2.Click
        ' The after calculation and the change calculation each report their own error. calcChange
        ' runs even if calcAfter failed, and checkControl always runs.
        Dim rBeforeCalc = calcAfter()
        If rBeforeCalc.mResult <> EMSuccessFail.resultSuccess Then
            MsgBox("计算后尺数据异常：" & rBeforeCalc.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
        End If
        rBeforeCalc = Nothing

        Dim rCalc = calcChange()
        If rCalc.mResult <> EMSuccessFail.resultSuccess Then
            MsgBox("计算变化值异常：" & rCalc.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
        End If
        rCalc = Nothing

        checkControl()
    End Sub

    ''' <summary>
    ''' This completes the tank's open task. Only a task found in the database and still at Start
    ''' can be closed.
    ''' </summary>
    Private Sub xRecord2_Click(sender As Object, e As EventArgs) Handles xRecord2.Click
        If mTask IsNot Nothing Then
            mTask = Nothing
        End If
        Dim Qresult = mTaskManager.getLastTaskFromDB(mConfig.mOwnerGID, xTank.SelectedValue)
        ' Unlike starting, resultDoNothing is treated as an error here, because there is nothing to
        ' complete.
        If Qresult.mResult <> EMSuccessFail.resultSuccess Then
            MsgBox(Qresult.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Exit Sub
        Else
            mTask = Qresult.mValue
        End If
        If mTask.fStatus <> StatusEnum.Start Then
            MsgBox("当前作业已完成或作废，请重新开始新作业", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Exit Sub
        End If

        ' Answering No returns before any snapshot is taken or any field is changed.
        If MsgBox("请确认是否要完成当前罐的作业?", MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.No Then Exit Sub

        With mTask
            Dim ckresult = createAfterSnape()
            If ckresult.mResult <> EMSuccessFail.resultSuccess Then
                MsgBox(ckresult.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Exit Sub
            Else
                .fEndSubGID = ckresult.mValue.fSnapeGID
                ckresult.mValue.fMainGID = .fGID
                .mEndSnapeData = ckresult.mValue
            End If
            ckresult = Nothing

            ' Unlike when starting, these selections are optional here. An empty one leaves the
            ' value stored when the task started.
            If xTaskObject.SelectedIndex >= 0 Then .fTaskObject = xTaskObject.Text
            If Not String.IsNullOrEmpty(xTankOilStatus.Text) Then .fUserData1 = xTankOilStatus.Text
            If Not String.IsNullOrEmpty(xStoreType.Text) Then .fUserData2 = xStoreType.Text
            If Not String.IsNullOrEmpty(xBaoShui.Text) Then .fUserData3 = xBaoShui.Text
            ' The book amount and book code are written only at completion, and the code is
            ' trimmed of surrounding spaces.
            .fBookAmount = xBookAmount.Value
            .fBookCode = xBookCode.Text.Trim()

            ' The end operator is the user logged in now, which may differ from whoever started
            ' the task.
            .fEndOperator = MyHub.mMain.mHost.getUserManager.getUserName()
            .fEndTime = Now()
            .fStatus = StatusEnum.Close

            Dim rSave = mTaskManager.saveTask(mTask)
            If rSave.mResult <> EMSuccessFail.resultSuccess Then
                MsgBox(rSave.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                xHelp.Text = "已成功完成作业记录"
            End If
            rSave = Nothing
        End With
        Qresult = Nothing
        checkControl()
    End Sub

    ''' <summary>
    ''' This marks the latest task as Cancel without taking any snapshot, so the task keeps only its
    ''' begin data.
    ''' </summary>
    Private Sub xCancellation_Click(sender As Object, e As EventArgs) Handles xCancellation.Click
        ' Any task held by the form is dropped, so the latest task is always read again before
        ' cancelling.
        If mTask IsNot Nothing Then
            mTask = Nothing
        End If
        If mTask Is Nothing Then
            Dim Qresult = mTaskManager.getLastTaskFromDB(mConfig.mOwnerGID, xTank.SelectedValue)
            If Qresult.mResult <> EMSuccessFail.resultSuccess Then
                MsgBox(Qresult.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Exit Sub
            Else
                mTask = Qresult.mValue
            End If
            Qresult = Nothing
            If mTask.fStatus <> StatusEnum.Start Then
                MsgBox("当前作业已完成或作废，请重新开始新作业", MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Exit Sub
            End If

            If MsgBox("请确认是否要作废当前罐的作业?", MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.No Then Exit Sub

            With mTask
                .fEndOperator = MyHub.mMain.mHost.getUserManager.getUserName()
                .fEndTime = Now()
                ' Once cancelled, the task is no longer at Start. The next xRecord1 click creates
                ' a fresh task, and xRecord2 or another cancel on it shows the "already finished"
                ' message.
                .fStatus = StatusEnum.Cancel

                Dim rSave = mTaskManager.saveTask(mTask)
                If rSave.mResult <> EMSuccessFail.resultSuccess Then
                    MsgBox(rSave.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Else
                    xHelp.Text = "已成功作废作业记录"
                End If
                rSave = Nothing
            End With
        End If

        checkControl()
    End Sub

    Private Sub xClose_Click(sender As Object, e As EventArgs) Handles xClose.Click
        Me.Close()
    End Sub

    Private Sub xBookAmount_ValueChanged(sender As Object, e As EventArgs) Handles xBookAmount.ValueChanged
        ' The control state is re-evaluated whenever the book amount changes.
        checkControl()
    End Sub
End Class

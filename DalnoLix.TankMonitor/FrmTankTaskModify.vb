' Dialog that fills in a new tank task from the user's choices and, for the two transfer types,
' also builds a paired task for a second tank. The caller supplies mTaskRow, which the OK handler
' overwrites. The caller may also call setTankName before the form loads so the first tank is
' preselected. OK checks that no chosen tank has an active task and that the two tanks differ,
' then builds the partner through createTask2, which links both rows through fContextGID and
' fContextTank. The partner is returned in mTaskRow2. Reminders chosen per tank are kept in
' mRemind1 and mRemind2 and dropped whenever the task type or the matching tank changes.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200

Public Class FrmTankTaskModify
    Inherits MaxFormBase

    ''' <summary>
    ''' Must be set by the caller before OK is pressed, because the OK handler writes its fields
    ''' directly.
    ''' </summary>
    Public mTaskRow As TM_Data_TankTask
    ''' <summary>
    ''' Reminder for the first tank. On OK only its fGID is copied into mTaskRow.fRemindGID.
    ''' </summary>
    Public Property mRemind1 As TM_Data_TankTask_Remind
    ''' <summary>
    ''' Reminder for the second tank, handed to createTask2 for the partner task.
    ''' </summary>
    Public Property mRemind2 As TM_Data_TankTask_Remind
    '当新建中开始作业,会创建一个补充作业和直接完成,可以从参数中返回补充作业
    Public mTaskRow2 As TM_Data_TankTask
    ''' <summary>
    ''' Read only in Load, so setTankName has an effect only when called before the form is shown.
    ''' </summary>
    Private _TankName As String

    ''' <summary>
    ''' Task types are loaded first so that the type combo's change handler has already set up the
    ''' second group before the tank is preselected.
    ''' </summary>
    Private Sub FrmTankTaskModify_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadSelect()
        If (Not String.IsNullOrEmpty(_TankName)) Then
            Me.xTankSelect1.mTankName = _TankName
        End If
        mBase.mSNControler.disableIfLessThenAdvanced(xRemind1)
        mBase.mSNControler.disableIfLessThenAdvanced(xRemind2)
    End Sub

    Private Sub loadSelect()
        Dim tmLoad As New TMLoadProxy
        tmLoad.loadTankTaskType(xCmbTaskType)
        ' Selecting index 0 raises SelectedIndexChanged, which enables or disables the second tank
        ' group to match the first type.
        If xCmbTaskType.Items.Count > 0 Then
            xCmbTaskType.SelectedIndex = 0
        End If
    End Sub

    Public Sub setTankName(ByVal pTankName As String)
        _TankName = pTankName
    End Sub

    Private Sub xBtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xBtnOK.Click
        With mTaskRow
            .fTankGID = xTankSelect1.mTankGID
            .fTankName = xTankSelect1.mTankName
            ' Begin and end references and operators are cleared so nothing left in the caller's
            ' object carries over.
            .fBeginSubGID = Guid.Empty
            .fBeginOperator = String.Empty
            .fEndSubGID = Guid.Empty
            .fEndOperator = String.Empty
            .fTaskType = xCmbTaskType.SelectedValue
            .fAutoBegin = False
            ' The begin time is the moment OK is pressed; createTask2 copies it so both transfer
            ' tasks share it.
            .fBeginTime = Date.Now
            .fAutoEnd = False
            .fStatus = DalnoLix.Contracts.Base.StatusEnum.Start
            .fContextGID = Guid.Empty
            .fContextTank = String.Empty
            ' Without a reminder, fRemindGID keeps whatever the caller's row already held.
            If (Not mRemind1 Is Nothing) Then
                mTaskRow.fRemindGID = mRemind1.fGID
            End If

            ' A new GID is made on every press, so a retry after a rejected attempt gets a
            ' different id.
            .fGID = Guid.NewGuid
            .fProductName = mModuleMain.mTankFarm.getProductNameByTankName(.fTankName)
            .fRemark = xTxtRemark.Text
            ' The check runs after the row is filled, so on rejection mTaskRow is already changed
            ' but DialogResult is not set and the dialog stays open.
            If mModuleMain.mTankTask.haveActiveTask(.fTankGID) Then
                MsgBox("罐" + .fTankName + "有未结束的作业,不能开始新作业", , mModuleMain.getExtendName)
                Exit Sub
            End If
        End With


        ' Only the two transfer types need a second tank; any other type closes with OK straight
        ' away.
        If mTaskRow.fTaskType = EMTankTask.Transfer_OutIn OrElse mTaskRow.fTaskType = EMTankTask.Transfer_InOut Then
            If xTankSelect1.mTankGID = xTankSelect2.mTankGID Then
                MsgBox("二个作业罐不能选择同一个罐。", , mModuleMain.getExtendName)
                Exit Sub
            End If

            ' On success createTask2 has also written the partner's GID and tank name into
            ' mTaskRow's context fields.
            Dim rN As SuccessFailResult(Of TM_Data_TankTask) = createTask2(mTaskRow, mRemind2)
            If rN.mResult = EMSuccessFail.resultSuccess Then
                mTaskRow2 = rN.mValue
                ' Names are compared case-insensitively. If the user carries on, a warning
                ' user-log entry records who confirmed the mismatch.
                If Not String.Equals(mTaskRow.fProductName, mTaskRow2.fProductName, StringComparison.CurrentCultureIgnoreCase) Then
                    Dim rQ As MsgBoxResult = MsgBox("二个罐的品名不一致，仍然作业吗？", MsgBoxStyle.YesNo, mBase.appTitle)
                    If rQ = MsgBoxResult.No Then
                        Exit Sub
                    Else
                        Dim s As String = String.Format("罐{0}和罐{1}的品名不一致，用户{2}确认作业", mTaskRow.fTankName, mTaskRow2.fTankName, mBase.mUserName)
                        mBase.mAppLog.addUserLog(EMLogType.User_WARN, mModuleMain.getExtendKey, s)
                    End If
                End If
            Else
                MsgBox(rN.mInfo, , mModuleMain.getExtendName)
                Exit Sub
            End If
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Builds the opposite-direction partner for pTask1. For example, Transfer_OutIn gives
    ''' Transfer_InOut, and any other type gives Transfer_OutIn. Times, auto flags and status are
    ''' copied from pTask1, and the two rows are linked both ways. The result is a failure if tank 2
    ''' already has an active task.
    ''' </summary>
    Private Function createTask2(ByVal pTask1 As TM_Data_TankTask, Optional ByVal pRemind As TM_Data_TankTask_Remind = Nothing) As SuccessFailResult(Of TM_Data_TankTask)
        Dim rValue As New TM_Data_TankTask
        With rValue
            .fTankGID = xTankSelect2.mTankGID
            .fTankName = xTankSelect2.mTankName

            ' Checked before linking, so a failure leaves pTask1's context fields untouched.
            If mModuleMain.mTankTask.haveActiveTask(.fTankGID) Then
                Return SuccessFailResult(Of TM_Data_TankTask).createFailResult("罐" + .fTankName + "有未结束的作业,不能开始新作业")
            End If

            If pTask1.fTaskType = EMTankTask.Transfer_OutIn Then
                .fTaskType = EMTankTask.Transfer_InOut
            Else
                .fTaskType = EMTankTask.Transfer_OutIn
            End If
            .fBeginSubGID = Guid.Empty
            .fBeginOperator = String.Empty
            .fEndSubGID = Guid.Empty
            .fEndOperator = String.Empty
            .fAutoBegin = pTask1.fAutoBegin
            .fBeginTime = pTask1.fBeginTime
            .fAutoEnd = pTask1.fAutoEnd
            .fEndTime = pTask1.fEndTime
            .fStatus = pTask1.fStatus
            .fGID = Guid.NewGuid
            .fContextGID = pTask1.fGID
            .fContextTank = pTask1.fTankName
            ' Back-link: the first task now points at the partner's new GID and tank.
            pTask1.fContextGID = .fGID
            pTask1.fContextTank = .fTankName
            If (Not pRemind Is Nothing) Then
                .fRemindGID = pRemind.fGID
            End If

            .fProductName = mModuleMain.mTankFarm.getProductNameByTankName(.fTankName)
            .fRemark = Me.xTxtRemark.Text
        End With
        Return SuccessFailResult(Of TM_Data_TankTask).createSuccessResult(rValue)
    End Function

    Private Sub xBtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xBtnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' For Transfer_OutIn, group 1 asks for the in-tank and group 2 for the out-tank;
    ''' Transfer_InOut reverses the labels. Other types only disable group 2. Both reminders are
    ''' dropped because they were chosen for the previous type.
    ''' </summary>
    Private Sub xCmbTaskType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCmbTaskType.SelectedIndexChanged
        If (xCmbTaskType.SelectedIndex >= 0) Then
            If (CType(xCmbTaskType.SelectedValue, EMTankTask) = EMTankTask.Transfer_OutIn) Then
                xGroupBox2.Enabled = True
                xTankSelect2.Enabled = True
                xButtonView2.Enabled = True
                xRemind2.Enabled = True
                xGroupBox1.Text = "请选择转入罐"
                xGroupBox2.Text = "请选择转出罐"
            ElseIf (CType(xCmbTaskType.SelectedValue, EMTankTask) = EMTankTask.Transfer_InOut) Then
                xGroupBox2.Enabled = True
                xTankSelect2.Enabled = True
                xButtonView2.Enabled = True
                xRemind2.Enabled = True
                xGroupBox1.Text = "请选择转出罐"
                xGroupBox2.Text = "请选择转入罐"
            Else
                xGroupBox2.Enabled = False
            End If
            Me.mRemind1 = Nothing
            Me.mRemind2 = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Shows a snapshot of the first tank's data, fetched by its GID; nothing opens until a tank is
    ''' chosen.
    ''' </summary>
    Private Sub xButtonView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonView1.Click
        With xTankSelect1
            If String.IsNullOrEmpty(.mTankName) Then
                MsgBox("请选择罐。", , mBase.appTitle)
            Else
                Dim f As New FrmTankSnap
                f.mSnapeRow = mModuleMain.mTankTask.getTankDataSnape(.mTankGID)
                f.ShowDialog()
                f.Close()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same as the first view button, but for the second tank.
    ''' </summary>
    Private Sub xButtonView2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonView2.Click
        With xTankSelect2
            If String.IsNullOrEmpty(.mTankName) Then
                MsgBox("请选择罐。", , mBase.appTitle)
            Else
                Dim f As New FrmTankSnap
                f.mSnapeRow = mModuleMain.mTankTask.getTankDataSnape(.mTankGID)
                f.ShowDialog()
                f.Close()
            End If
        End With
    End Sub

    ''' <summary>
    ''' A reminder belongs to the tank it was made for, so choosing another tank discards it.
    ''' </summary>
    Private Sub xTankSelect1_SelectedIndexChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles xTankSelect1.SelectedIndexChange
        Me.mRemind1 = Nothing
    End Sub

    Private Sub xRemind1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xRemind1.Click
        Dim f As New FMTankTaskRemind
        f.mTankGID = Me.xTankSelect1.mTankGID
        ' Main_Selector is not passed on; the reminder form gets Transfer_InOut for tank 1
        ' instead.
        If (CType(Me.xCmbTaskType.SelectedValue, EMTankTask) = EMTankTask.Main_Selector) Then
            f.mTaskType = EMTankTask.Transfer_InOut
        Else
            f.mTaskType = Me.xCmbTaskType.SelectedValue
        End If

        ' The current reminder is handed in for editing and replaced only when the reminder form
        ' returns OK.
        f.mRemindData = Me.mRemind1
        If (f.ShowDialog = DialogResult.OK) Then
            Me.mRemind1 = f.mRemindData
        End If
    End Sub

    Private Sub xRemind2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xRemind2.Click
        Dim f As New FMTankTaskRemind
        f.mTankGID = Me.xTankSelect2.mTankGID
        ' For tank 2, Main_Selector maps to Transfer_OutIn, the opposite of tank 1.
        If (CType(Me.xCmbTaskType.SelectedValue, EMTankTask) = EMTankTask.Main_Selector) Then
            f.mTaskType = EMTankTask.Transfer_OutIn
        Else
            f.mTaskType = xCmbTaskType.SelectedValue
        End If

        f.mRemindData = Me.mRemind2
        If (f.ShowDialog = DialogResult.OK) Then
            mRemind2 = f.mRemindData
        End If
    End Sub

    ''' <summary>
    ''' Changing the second tank discards its reminder, as with the first tank.
    ''' </summary>
    Private Sub xTankSelect2_SelectedIndexChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles xTankSelect2.SelectedIndexChange
        Me.mRemind2 = Nothing
    End Sub
End Class

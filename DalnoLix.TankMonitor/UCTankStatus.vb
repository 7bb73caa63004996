' Edits one tank's run mode, monitoring options, no-flow timers, low-level empty lock and
' notifications as one part of a tank form. loadData fetches the tank by mTankGID and copies its
' config into the controls while mLoaded is False. It then sets mLoaded and calls checkReady to
' enable the lock box and the baseline button. saveData writes the run mode, then the config
' inside beginEdit/endEdit, then the empty lock, and finally resyncs the lock box from the tank.
' Handlers raise changed only once mLoaded is True and only when the permission check on the
' control's Tag passes. The _Tank field set by loadData is used by every other member, so loadData
' must run before saveData.
Imports DalnoLix.Base
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200

Partial Public Class UCTankStatus
    Implements DalnoLix.ITankFormPart


    ''' <summary>
    ''' Tank being edited, fetched by loadData from the tank farm using mTankGID. It is Nothing
    ''' until then, which checkReady and xRefreshStillValue_Click allow for but saveData does not.
    ''' </summary>
    Private _Tank As TankBase

    ''' <summary>
    ''' Enables the lock-empty box only when the tank's actual run status is still. Enables the
    ''' baseline-refresh button only when the configured run state equals 1 and still monitoring is
    ''' on. With no tank, both are disabled, and the function returns True in every case.
    ''' </summary>
    Public Function checkReady(Optional pThrowException As Boolean = False) As Boolean Implements DalnoLix.ITankFormPart.checkReady
        If _Tank IsNot Nothing AndAlso _Tank.getRunStatusTruly = DalnoLix.ShareModule.EnumTankWorkState.still Then
            xLockEmpty.Enabled = True
        Else
            xLockEmpty.Enabled = False
        End If

        If _Tank IsNot Nothing AndAlso _Tank.mConfig.fRunStateSet = 1 AndAlso _Tank.mConfig.mEnableStillMonitor Then
            xRefreshStillValue.Enabled = True
        Else
            xRefreshStillValue.Enabled = False
        End If

        Return True
    End Function

    Public Sub loadData() Implements DalnoLix.ITankFormPart.loadData
        ' Cleared first so the CheckedChanged and ValueChanged handlers fired while the controls
        ' are filled do not raise changed. Those handlers still update the Enabled state of
        ' dependent inputs, but only for boxes whose state actually changes here.
        mLoaded = False
        _Tank = MyHub.mModuleMain.mTankFarm.getTank(mTankGID)
        With _Tank.mConfig
            ' A run state that matches none of the four cases leaves every mode button as it was.
            Select Case .fRunStateSet
                Case DalnoLix.ShareModule.EnumTankWorkState.auto
                    xAuto.Checked = True
                Case DalnoLix.ShareModule.EnumTankWorkState.still
                    xStill.Checked = True
                Case DalnoLix.ShareModule.EnumTankWorkState.input
                    xIn.Checked = True
                Case DalnoLix.ShareModule.EnumTankWorkState.output
                    xOut.Checked = True
            End Select

            xEnableStillMonitor.Checked = .mEnableStillMonitor

            xEnableFlowMonitorForIn.Checked = .mEnableFlowMonitorForIn
            DalnoLix.ShareModule.IntegerInputHelper.setValue(xNoFlowMinuteForIn, .mNoFlowMinuteForIn)

            xInAutoChangeToStillWhenLongTimeNoFlow.Checked = .inAutoChangeToStillWhenLongTimeNoFlow
            DalnoLix.ShareModule.IntegerInputHelper.setValue(xNoFlowMinuteForInAutoChangeToStill, .noFlowMinuteForInAutoChangeToStill)

            xEnableFlowMonitorForOut.Checked = .mEnableFlowMonitorForOut
            DalnoLix.ShareModule.IntegerInputHelper.setValue(xNoFlowMinuteForOut, .mNoFlowMinuteForOut)
            xOutAutoChangeToStillWhenLongTimeNoFlow.Checked = .outAutoChangeToStillWhenLongTimeNoFlow
            DalnoLix.ShareModule.IntegerInputHelper.setValue(xNoFlowMinuteForOutAutoChangeToStill, .noFlowMinuteForOutAutoChangeToStill)

            xAutoEmptyLockByUnderLowLevel.Checked = .autoEmptyLockByUnderLowLevel
            ' An unset threshold shows as 20. Convert.ToInt32 rounds a Decimal to the nearest
            ' integer with ties to even, so 12.5 shows as 12 and 13.5 as 14.
            DalnoLix.ShareModule.IntegerInputHelper.setValue(xUnderTheLevelAutoEmptyLock, Convert.ToInt32(.underTheLevelAutoEmptyLock.GetValueOrDefault(20D)))

            xNotificationUserBeginInput.Checked = .notificationUserBeginInput
            xNotificationUserBeginOutput.Checked = .notificationUserBeginOutput

        End With

        ' mLoaded is still False here, so xLockEmpty_CheckedChanged skips its run-state and
        ' manual-level checks and shows the stored lock as it is.
        If _Tank.mConfig.emptyLock Then
            xLockEmpty.Checked = True
        Else
            xLockEmpty.Checked = False
        End If

        ' Visibility follows the same Tag-keyed permission check that raiseChangedEvent uses, so a
        ' hidden part never raises changed.
        If MyHub.mBase.mUserManager.mRightManager.checkPurview(Convert.ToString(Me.Tag)) Then
            Me.Visible = True
        Else
            Me.Visible = False
        End If

        ' Set before the edition-level calls below, so any checkbox those calls change fires its
        ' handler with mLoaded True and raises changed.
        mLoaded = True

        MyHub.mBase.mSNControler.disableAndUnCheckedIfLessThenProfessional(xEnableStillMonitor)
        MyHub.mBase.mSNControler.disableAndUnCheckedIfLessThenProfessional(xAutoEmptyLockByUnderLowLevel)
        MyHub.mBase.mSNControler.hideIfLessThenProfessional(GroupPanel2, "", False)

        ' Runs last so the button states reflect the tank just loaded.
        checkReady(False)
    End Sub

    Public Property mLoaded As Boolean Implements DalnoLix.ITankFormPart.mLoaded

    ''' <summary>
    ''' Applies the run mode first. If the tank does not return handleOK, mInfo is shown and the
    ''' method exits, so the config fields and the empty lock are left unsaved.
    ''' </summary>
    Public Sub saveData(pSaveToStorage As Boolean) Implements DalnoLix.ITankFormPart.saveData
        With _Tank
            Dim fStatus As HandleResult
            If xAuto.Checked Then
                fStatus = .setRunState(DalnoLix.ShareModule.EnumTankWorkState.auto, False)
            ElseIf xStill.Checked Then
                fStatus = .setRunState(DalnoLix.ShareModule.EnumTankWorkState.still, False)
            ElseIf xIn.Checked Then
                fStatus = .setRunState(DalnoLix.ShareModule.EnumTankWorkState.input, False)
            ElseIf xOut.Checked Then
                fStatus = .setRunState(DalnoLix.ShareModule.EnumTankWorkState.output, False)
            End If
            If fStatus.mResult <> EMHandleResult.handleOK Then
                MsgBox(fStatus.mInfo, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                Exit Sub
            End If
        End With

        With _Tank.mConfig
            ' The Finally makes endEdit(True) run even if one of the assignments throws, so the
            ' closing call is not skipped.
            .beginEdit()
            Try
                .mEnableStillMonitor = xEnableStillMonitor.Checked
                .mEnableFlowMonitorForIn = xEnableFlowMonitorForIn.Checked
                .mNoFlowMinuteForIn = xNoFlowMinuteForIn.Value

                .mEnableFlowMonitorForOut = xEnableFlowMonitorForOut.Checked
                .mNoFlowMinuteForOut = xNoFlowMinuteForOut.Value

                .inAutoChangeToStillWhenLongTimeNoFlow = xInAutoChangeToStillWhenLongTimeNoFlow.Checked
                .noFlowMinuteForInAutoChangeToStill = xNoFlowMinuteForInAutoChangeToStill.Value

                .outAutoChangeToStillWhenLongTimeNoFlow = xOutAutoChangeToStillWhenLongTimeNoFlow.Checked
                .noFlowMinuteForOutAutoChangeToStill = xNoFlowMinuteForOutAutoChangeToStill.Value

                .autoEmptyLockByUnderLowLevel = xAutoEmptyLockByUnderLowLevel.Checked
                ' The threshold is stored as Double, and loadData reads it back through
                ' GetValueOrDefault and converts it to an integer.
                .underTheLevelAutoEmptyLock = Convert.ToDouble(xUnderTheLevelAutoEmptyLock.Value)

                .notificationUserBeginInput = xNotificationUserBeginInput.Checked
                .notificationUserBeginOutput = xNotificationUserBeginOutput.Checked
            Finally
                .endEdit(True)
            End Try
        End With

        ' The device is only asked to lock or unlock when the box differs from the stored state,
        ' so saving again repeats no device call. Only handleFail is shown to the user, using
        ' mValue as the text.
        If xLockEmpty.Checked <> _Tank.mConfig.emptyLock Then
            If xLockEmpty.Checked Then
                Dim fRst = _Tank.enterEmptyLock(False)
                If fRst.mResult = EMHandleResult.handleFail Then
                    MsgBox(fRst.mValue, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                End If
            Else
                Dim fRst = _Tank.cancelEmtpyFixed(False)
                If fRst.mResult = EMHandleResult.handleFail Then
                    MsgBox(fRst.mValue, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                End If
            End If
        End If

        ' Resyncs the box from the tank: it stays checked only if the config holds the lock and
        ' the current level data carries the fixed status, so missing level data clears it.
        ' mLoaded is True here, so a change of the box fires xLockEmpty_CheckedChanged, which
        ' raises changed and, when set to True, reruns its lock checks.
        If _Tank.mConfig.emptyLock AndAlso _Tank.mData IsNot Nothing AndAlso _Tank.mData.fLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed) Then
            xLockEmpty.Checked = True
        Else
            xLockEmpty.Checked = False
        End If

    End Sub

    Public Event changed As EventHandler Implements DalnoLix.ITankFormPart.changed
    ''' <summary>
    ''' Raises changed only when the permission check on the control's Tag passes; the handlers
    ''' below route through here.
    ''' </summary>
    Private Sub raiseChangedEvent()
        If MyHub.mBase.mUserManager.mRightManager.checkPurview(Convert.ToString(Me.Tag)) Then
            RaiseEvent changed(Me, EventArgs.Empty)
        End If
    End Sub

    Public Property mTankGID As System.Guid Implements DalnoLix.ITankFormPart.mTankGID

    ''' <summary>
    ''' Opens the monitor-field dialog for this tank, and only an OK result marks the part changed.
    ''' Using disposes the dialog once it is closed.
    ''' </summary>
    Private Sub xStillMonitorFields_Click(sender As Object, e As System.EventArgs) Handles xStillMonitorFields.Click
        Using sForm As New FMMonitorField
            sForm.mTankGID = Me.mTankGID
            If sForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.raiseChangedEvent()
            End If
            sForm.Close()
        End Using

    End Sub

    ''' <summary>
    ''' This and the similar handlers below raise changed only after loadData has finished, so
    ''' filling the controls never counts as a user edit.
    ''' </summary>
    Private Sub xAuto_CheckedChanged(sender As Object, e As EventArgs) Handles xAuto.CheckedChanged
        If mLoaded Then
            raiseChangedEvent()
        End If
    End Sub

    Private Sub UCTankStatus_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        ' Clears the event's backing delegate so the disposed control drops its references to
        ' subscribers.
        changedEvent = Nothing
    End Sub

    Private Sub UCTankStatus_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub xStill_CheckedChanged(sender As Object, e As EventArgs) Handles xStill.CheckedChanged
        If mLoaded Then
            raiseChangedEvent()
        End If
    End Sub

    Private Sub xIn_CheckedChanged(sender As Object, e As EventArgs) Handles xIn.CheckedChanged
        If mLoaded Then
            raiseChangedEvent()
        End If
    End Sub

    Private Sub xOut_CheckedChanged(sender As Object, e As EventArgs) Handles xOut.CheckedChanged
        If mLoaded Then
            raiseChangedEvent()
        End If
    End Sub

    Private Sub xEnableStillMonitor_CheckedChanged(sender As Object, e As EventArgs) Handles xEnableStillMonitor.CheckedChanged
        If mLoaded Then
            raiseChangedEvent()
        End If
        ' Runs whether or not mLoaded is set, so a state change during loadData also enables or
        ' disables the fields button.
        xStillMonitorFields.Enabled = xEnableStillMonitor.Checked
    End Sub

    Private Sub xEnableFlowMonitorForIn_CheckedChanged(sender As Object, e As EventArgs) Handles xEnableFlowMonitorForIn.CheckedChanged
        If mLoaded Then
            raiseChangedEvent()
        End If
        xNoFlowMinuteForIn.Enabled = xEnableFlowMonitorForIn.Checked
    End Sub

    Private Sub xEnableFlowMonitorForOut_CheckedChanged(sender As Object, e As EventArgs) Handles xEnableFlowMonitorForOut.CheckedChanged
        If mLoaded Then
            raiseChangedEvent()
        End If

        xNoFlowMinuteForOut.Enabled = xEnableFlowMonitorForOut.Checked
    End Sub

    Private Sub xTmpName_TextChanged(sender As Object, e As EventArgs)
        If mLoaded Then
            raiseChangedEvent()
        End If
    End Sub

    Private Sub xNoFlowMinuteForOut_ValueChanged(sender As Object, e As EventArgs) Handles xNoFlowMinuteForOut.ValueChanged
        If mLoaded Then
            raiseChangedEvent()
        End If
    End Sub

    Private Sub xNoFlowMinuteForIn_ValueChanged(sender As Object, e As EventArgs) Handles xNoFlowMinuteForIn.ValueChanged
        If mLoaded Then
            raiseChangedEvent()
        End If
    End Sub

    Private Sub xLockEmpty_CheckedChanged(sender As Object, e As EventArgs) Handles xLockEmpty.CheckedChanged
        If mLoaded Then
            raiseChangedEvent()
        End If
        ' Unchecking needs no validation here; the lock is released only when saveData runs.
        If Not xLockEmpty.Checked Then Exit Sub

        ' The checks run only after load, so loadData can show a stored lock without them. Each
        ' refusal resets the box, which re-enters this handler, raises changed again and stops at
        ' the unchecked test above.
        If mLoaded Then
            If _Tank.getRunStatusTruly <> DalnoLix.ShareModule.EnumTankWorkState.still Then
                MsgBox("当前罐正在作业活动状态，不能锁定空罐", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                xLockEmpty.Checked = False
                Exit Sub
            End If

            If _Tank.mData IsNot Nothing AndAlso _Tank.mData.fLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then
                MsgBox("当前液位为手工液位状态，无法锁定空罐，请取消手工值后，再尝试锁定.", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                xLockEmpty.Checked = False
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the tank's still-monitor baseline at once rather than at saveData. With no tank
    ''' loaded, it only shows a message.
    ''' </summary>
    Private Sub xRefreshStillValue_Click(sender As System.Object, e As System.EventArgs) Handles xRefreshStillValue.Click
        If _Tank IsNot Nothing Then
            _Tank.resetStillBaseValue()
            MsgBox("基准值已重新设定，系统将按当前值进行静态监测", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        Else
            MsgBox("当前系统未运行，无法重设基准值", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        End If
    End Sub

    Private Sub xInAutoChangeToStillWhenLongTimeNoFlow_CheckedChanged(sender As Object, e As EventArgs) Handles xInAutoChangeToStillWhenLongTimeNoFlow.CheckedChanged
        If mLoaded Then
            raiseChangedEvent()
        End If
        xNoFlowMinuteForInAutoChangeToStill.Enabled = xInAutoChangeToStillWhenLongTimeNoFlow.Checked
    End Sub

    Private Sub xOutAutoChangeToStillWhenLongTimeNoFlow_CheckedChanged(sender As Object, e As EventArgs) Handles xOutAutoChangeToStillWhenLongTimeNoFlow.CheckedChanged
        If mLoaded Then
            raiseChangedEvent()
        End If
        xNoFlowMinuteForOutAutoChangeToStill.Enabled = xOutAutoChangeToStillWhenLongTimeNoFlow.Checked
    End Sub

    Private Sub xAutoEmptyLockByUnderLowLevel_CheckedChanged(sender As Object, e As EventArgs) Handles xAutoEmptyLockByUnderLowLevel.CheckedChanged
        If mLoaded Then
            raiseChangedEvent()
        End If
        xUnderTheLevelAutoEmptyLock.Enabled = xAutoEmptyLockByUnderLowLevel.Checked
        ' The label's Enabled follows the threshold input's, so both are enabled or disabled
        ' together.
        LabelX6.Enabled = xUnderTheLevelAutoEmptyLock.Enabled
    End Sub

    Private Sub xNotificationUserBeginInput_CheckedChanged(sender As Object, e As EventArgs) Handles xNotificationUserBeginInput.CheckedChanged
        If mLoaded Then
            raiseChangedEvent()
        End If
    End Sub

    Private Sub xNotificationUserBeginOutput_CheckedChanged(sender As Object, e As EventArgs) Handles xNotificationUserBeginOutput.CheckedChanged
        If mLoaded Then
            raiseChangedEvent()
        End If
    End Sub

    Private Sub x_CheckedChanged(sender As Object, e As EventArgs)
        If mLoaded Then
            raiseChangedEvent()
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for the three inputs that have no ValueChanged handler of their own.
    ''' </summary>
    Private Sub x_ValueChanged(sender As Object, e As EventArgs) Handles _
        xNoFlowMinuteForInAutoChangeToStill.ValueChanged, _
        xNoFlowMinuteForOutAutoChangeToStill.ValueChanged, _
        xUnderTheLevelAutoEmptyLock.ValueChanged
        If mLoaded Then
            raiseChangedEvent()
        End If
    End Sub

    ''' <summary>
    ''' Raises changed on every key release in these five inputs, whether or not the key altered the
    ''' value, so one edit can fire changed several times.
    ''' </summary>
    Private Sub x_KeyUp(sender As Object, e As KeyEventArgs) Handles _
        xNoFlowMinuteForIn.KeyUp, _
        xNoFlowMinuteForOut.KeyUp, _
        xNoFlowMinuteForInAutoChangeToStill.KeyUp, _
        xNoFlowMinuteForOutAutoChangeToStill.KeyUp, _
        xUnderTheLevelAutoEmptyLock.KeyUp
        If mLoaded Then
            raiseChangedEvent()
        End If
    End Sub
End Class

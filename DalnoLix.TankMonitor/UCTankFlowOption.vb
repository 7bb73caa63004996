' A WinForms user control that edits one tank's flow settings. loadData copies the tank's
' configuration into numeric, check box, radio and slider controls, and saveData writes them back
' inside a beginEdit/endEdit block. Callers must set mTankGID first, because both methods look the
' tank up by it. While controls are filled, mLoaded is False, so the change handlers stay silent;
' after loading, each edit re-runs checkReady and raises changed. checkReady does no validation:
' it only enables the rate panel when the static-rate option is checked.
Imports DalnoLix.Base
Imports DalnoLix.Entity
Imports DalnoLix.ShareModule
Public Class UCTankFlowOption

    Implements DalnoLix.ITankFormPart

    ''' <summary>
    ''' Returns True in every case; its only effect is to keep xPanelRateSet enabled in step with
    ''' xStaticRate.
    ''' </summary>
    Public Function checkReady(Optional pThrowException As Boolean = False) As Boolean Implements DalnoLix.ITankFormPart.checkReady

        xPanelRateSet.Enabled = xStaticRate.Checked

        Return True
    End Function

    Public Sub loadData() Implements DalnoLix.ITankFormPart.loadData

        ' If no tank matches mTankGID, the method does nothing: no message is shown and mLoaded is
        ' left unchanged.
        Dim vTank As TankBase = MyHub.mModuleMain.mTankFarm.getTank(mTankGID)

        If vTank IsNot Nothing Then
            Dim vConfig As DalnoLix.Entity.Config_Tank = vTank.mConfig
            If vConfig Is Nothing Then
                MsgBox("当前罐的数据已不存在,无法导入参数。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                Exit Sub
            End If
            ' Clearing mLoaded keeps the ValueChanged and CheckedChanged handlers from raising
            ' changed for the values set below.
            mLoaded = False
            Try

                With vConfig

                    DalnoLix.ShareModule.NumericUpDownHelper.setValue(xFlowFitfulCoefficient, .fMinVolumeFlow)
                    DalnoLix.ShareModule.NumericUpDownHelper.setValue(xMaxFlow, .fMaxVolumeFlow)
                    If vTank IsNot Nothing Then
                        ' The check box is shown only when the task manager is in use, but its
                        ' checked state is loaded, and later saved, either way.
                        If MyHub.mModuleMain.mProperty.mUseTaskManager Then
                            xAutoCreateTask.Visible = True
                        Else
                            xAutoCreateTask.Visible = False
                        End If
                        xAutoCreateTask.Checked = vTank.mConfig.mAutoCreateTask
                    End If
                    DalnoLix.ShareModule.NumericUpDownHelper.setValue(xFlowGap, .mCalcFlowGap)
                    DalnoLix.ShareModule.NumericUpDownHelper.setValue(xFlowStableSecond, .flowStableSecond)
                    ' Both radio buttons are set from the single flag, so exactly one of them ends
                    ' up checked.
                    xDynamicRate.Checked = Not .mStaticRateForFlow
                    xStaticRate.Checked = .mStaticRateForFlow
                    DalnoLix.ShareModule.SliderHelper.setValue(xRateSet, .mRealFlowRate)

                End With

                ' Runs after the radio buttons are set, so the rate panel's enabled state matches
                ' the loaded flag.
                checkReady()

                If MyHub.mBase.mUserManager.mRightManager.checkPurview(Convert.ToString(Me.Tag)) Then
                    Me.Visible = True
                Else
                    Me.Visible = False
                End If
                MyHub.mBase.mSNControler.disableIfLessThenProfessional(GroupPanel3)
                ' Reached only if no step threw; on an exception the error is logged and mLoaded
                ' stays False, so later edits will not raise changed.
                mLoaded = True
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError("UCTankFlowOption.loadData", ex)

            End Try
        End If

    End Sub

    Public Property mLoaded As Boolean Implements DalnoLix.ITankFormPart.mLoaded

    Public Sub saveData(pSaveToStorage As Boolean) Implements DalnoLix.ITankFormPart.saveData
        ' A missing tank makes this a silent no-op, whereas a tank without a configuration throws.
        Dim vTank As TankBase = MyHub.mModuleMain.mTankFarm.getTank(mTankGID)
        If vTank IsNot Nothing Then
            Try
                Dim vConfig As DalnoLix.Entity.Config_Tank = vTank.mConfig
                If vConfig Is Nothing Then
                    ' This is caught below, logged and passed on to the caller.
                    Throw New DalnoLix.Entity.FormPartException("操作的数据行已被删除，无法保存数据。")
                End If

                With vConfig
                    .beginEdit()
                    ' The Finally block closes the edit with endEdit(True) even if an assignment
                    ' throws.
                    Try
                        .fMinVolumeFlow = xFlowFitfulCoefficient.Value
                        .fMaxVolumeFlow = xMaxFlow.Value
                        .mAutoCreateTask = xAutoCreateTask.Checked
                        vTank.raiseEventExtendPropertyChanged("mAutoCreateTask")

                        ' Decimal.ToInt32 truncates toward zero, so 12.7 becomes 12, and it throws
                        ' OverflowException beyond the Int32 range.
                        .mCalcFlowGap = Decimal.ToInt32(xFlowGap.Value)
                        .flowStableSecond = Decimal.ToInt32(xFlowStableSecond.Value)
                        vTank.raiseEventExtendPropertyChanged("mCalcFlowGap")
                        .mStaticRateForFlow = xStaticRate.Checked
                        vTank.raiseEventExtendPropertyChanged("mStaticRateForFlow")

                        .mRealFlowRate = xRateSet.Value
                        vTank.raiseEventExtendPropertyChanged("mRealFlowRate")
                        ' The history rate is the slider's complement: with Maximum 100 and Value
                        ' 70, mRealFlowRate is 70 and mHistoryFlowRate is 30.
                        .mHistoryFlowRate = xRateSet.Maximum - xRateSet.Value
                        vTank.raiseEventExtendPropertyChanged("mHistoryFlowRate")
                    Finally
                        .endEdit(True)
                    End Try

                End With
                checkReady()
                ' The flow-config event is raised only after the edit block has closed and the
                ' panel state has been refreshed.
                vTank.raiseEventFlowConfigChanged()
            Catch ex As Exception
                ' The error is logged under this tag and then rethrown, so the caller still sees
                ' the failure.
                MyHub.mBase.mDebugLog.writerError("DlgTankConfig.saveData", ex)
                Throw
            End Try
        End If
    End Sub

    Public Event changed As System.EventHandler Implements DalnoLix.ITankFormPart.changed

    Public Property mTankGID As System.Guid Implements DalnoLix.ITankFormPart.mTankGID

    Private Sub x_ValueChanged(sender As Object, e As System.EventArgs) Handles xMaxFlow.ValueChanged, xFlowFitfulCoefficient.ValueChanged, xFlowStableSecond.ValueChanged
        If Not Me.DesignMode AndAlso mLoaded Then
            checkReady()
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub UCTankFlowOption_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed

    End Sub

    Private Sub UCTankFlowOption_Load(sender As Object, e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Raising changed on KeyUp marks the part as changed while the user is typing, before the
    ''' control commits a new value.
    ''' </summary>
    Private Sub x_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles xMaxFlow.KeyUp, xFlowFitfulCoefficient.KeyUp, xFlowStableSecond.KeyUp
        If Not Me.DesignMode AndAlso mLoaded Then
            checkReady()
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub xAutoCreateTask_CheckedChanged(sender As Object, e As System.EventArgs) Handles xAutoCreateTask.CheckedChanged
        If Not Me.DesignMode AndAlso mLoaded Then
            checkReady()
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub xFlowGap_ValueChanged(sender As Object, e As System.EventArgs) Handles xFlowGap.ValueChanged
        If Not Me.DesignMode AndAlso mLoaded Then
            checkReady()
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub xFlowGap_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles xFlowGap.KeyUp
        If Not Me.DesignMode AndAlso mLoaded Then
            checkReady()
            RaiseEvent changed(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Only the button that becomes checked reacts, so switching between the radio buttons raises
    ''' changed once, not twice.
    ''' </summary>
    Private Sub xDynamicRate_CheckedChanged(sender As Object, e As System.EventArgs) Handles xDynamicRate.CheckedChanged
        If Not Me.DesignMode AndAlso mLoaded Then
            If xDynamicRate.Checked Then
                checkReady()
                RaiseEvent changed(sender, e)
            End If

        End If
    End Sub

    Private Sub xStaticRate_CheckedChanged(sender As Object, e As System.EventArgs) Handles xStaticRate.CheckedChanged
        If Not Me.DesignMode AndAlso mLoaded Then
            If xStaticRate.Checked Then
                checkReady()
                RaiseEvent changed(sender, e)
            End If
        End If
    End Sub

    Private Sub xRateSet_ValueChanged(sender As Object, e As System.EventArgs) Handles xRateSet.ValueChanged
        ' The caption is refreshed even during loading, since it comes before the mLoaded check;
        ' with Maximum 100 and Value 70 it reads "30%-70%".
        xRateSet.Text = (xRateSet.Maximum - xRateSet.Value).ToString() & "%-" & xRateSet.Value.ToString & "%"
        If Not Me.DesignMode AndAlso mLoaded Then
            checkReady()
            RaiseEvent changed(sender, e)
        End If
    End Sub
End Class

' Edits one reminder for a tank task: the target is either a liquid level or a total volume, with
' a tolerance, plus an alarm sound and a repeat mode. On load, the form reads the tank's current
' level, its volume and its safe limits to set the input ranges, then copies any existing reminder
' into the controls. checkControl runs after most edits to enable the preview and OK buttons. OK
' writes the inputs back into mRemindData, creating a record if there is none, and closes with
' DialogResult.OK. mTankGID and mTaskType must be set before the form loads.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Public Class FMTankTaskRemind

    ''' <summary>
    ''' The reminder to edit, or Nothing to create a new one; after OK it holds the saved values.
    ''' </summary>
    Public Property mRemindData() As TM_Data_TankTask_Remind
    Public Property mTankGID() As Guid
    Public Property mTaskType() As EMTankTask

    Private Sub xButtonFile_Click(sender As Object, e As EventArgs) Handles xButtonFile.Click
        xOpenFileDialog.InitialDirectory = Application.StartupPath & "\Sound"
        If xOpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            xSoundFile.Text = xOpenFileDialog.FileName
        End If
    End Sub

    Private Sub xPlaySound_Click(sender As Object, e As EventArgs) Handles xPlaySound.Click
        ' The preview plays three times for the looping option, while OK saves that option as 0.
        If xSoundPlayRepeat2.Checked Then
            _soundRepeatNumber = 3
        Else
            _soundRepeatNumber = 1
        End If
        ' Audio.Play with WaitToComplete blocks until the sound ends, so the preview runs on its
        ' own thread to keep the form responsive.
        Dim thread As New System.Threading.Thread(AddressOf playSound)
        thread.Start()
    End Sub

    Private _LockSoundObject As New Object
    Private _soundRepeatNumber As Int32 = 1
    Private Sub playSound()
        Try
            ' The lock makes a second preview click wait until the current one finishes, so sounds
            ' never overlap.
            SyncLock _LockSoundObject
                For i As Int32 = 1 To _soundRepeatNumber
                    My.Computer.Audio.Play(xSoundFile.Text, AudioPlayMode.WaitToComplete)
                Next
            End SyncLock
        Catch ex As Exception
            ' Any playback exception is logged instead of shown to the user.
            MyHub.mBase.mDebugLog.writeOftenError("playSound error:" & ex.Message, "FMTankTaskRemind.playSound")
        End Try
    End Sub

    Private Sub xSoundPlayRepeat3_CheckedChanged(sender As Object, e As EventArgs) Handles xSoundPlayRepeat3.CheckedChanged
        ' The count box is editable only while the play-a-set-number option is selected.
        xSoundPlayRepeatNumber.Enabled = xSoundPlayRepeat3.Checked
        checkControl(sender, e)
    End Sub

    ''' <summary>
    ''' Both buttons are disabled first. Preview comes back only for a path to an existing file, and
    ''' OK for any sender other than the form itself.
    ''' </summary>
    Private Sub checkControl(sender As Object, e As EventArgs) Handles xSoundFile.TextChanged, xSoundPlayRepeatNumber.ValueChanged, xExpectedLevel.ValueChanged, xLevelSurge.ValueChanged, xSoundPlayRepeat2.CheckedChanged, xSoundPlayRepeat1.CheckedChanged, xTOVSurge.ValueChanged
        '确认按钮
        xOK.Enabled = False
        '试听按钮
        xPlaySound.Enabled = False
        ' The length test skips the file lookup when the path is empty.
        If xSoundFile.Text.Length > 0 AndAlso IO.File.Exists(xSoundFile.Text) Then
            xPlaySound.Enabled = True
        End If
        If Not Me.Equals(sender) Then
            xOK.Enabled = True
        End If
    End Sub


    Private Sub xExpectedLevel_KeyUp(sender As Object, e As KeyEventArgs) Handles xExpectedLevel.KeyUp
        checkControl(sender, e)
    End Sub

    Private Sub xLevelSurge_KeyUp(sender As Object, e As KeyEventArgs) Handles xLevelSurge.KeyUp
        checkControl(sender, e)
    End Sub

    Private Sub xOK_Click(sender As Object, e As EventArgs) Handles xOK.Click
        ' A new record gets a fresh GID and a zero time span; the expected type set here is
        ' overwritten just below.
        If mRemindData Is Nothing Then
            mRemindData = New TM_Data_TankTask_Remind
            mRemindData.fExpectedTimeSpan = 0
            mRemindData.fExpectedType = 1
            mRemindData.fGID = Guid.NewGuid
        End If
        With mRemindData
            If xExpectedType.SelectedTab.Equals(xByLevel) Then

                .fExpectedType = 1
                .fExpectedValue = xExpectedLevel.Value
                .fValueSurge = xLevelSurge.Value
            Else
                .fExpectedType = 2
                ' The expected volume is parsed from text that load or xTaskTOV_ValueChanged
                ' wrote; text that is not a number throws FormatException.
                .fExpectedValue = Double.Parse(xExpectedTOV.Text)
                .fValueSurge = xTOVSurge.Value
            End If
            ' Stored codes are -1 for the first option, 0 for looping and a positive count for the
            ' third; load maps these codes back to the options.
            If xSoundPlayRepeat1.Checked Then
                .fPlaySoundNumber = -1
            ElseIf xSoundPlayRepeat2.Checked Then
                '循环播放
                .fPlaySoundNumber = 0
            ElseIf xSoundPlayRepeat3.Checked Then
                '播放指定次数
                .fPlaySoundNumber = xSoundPlayRepeatNumber.Value
            End If
            .fSoundFile = xSoundFile.Text
            ' Only a non-empty path to a missing file triggers the prompt. Answering No keeps the
            ' dialog open, but the fields assigned above stay changed on mRemindData.
            If String.IsNullOrEmpty(.fSoundFile) OrElse IO.File.Exists(.fSoundFile) Then
            ElseIf MsgBox("报警文件不存在,将不会播放报警声音,是否继续?", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                Exit Sub
            End If
        End With
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub xCancel_Click(sender As Object, e As EventArgs) Handles xCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private _tankData As TankData

    Private Sub FMTankTaskRemind_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim _tank As TankBase = MyHub.mModuleMain.mTankFarm.getTank(mTankGID)
        ' Without the tank or its current volume, load stops before setting ranges and before
        ' copying in the existing reminder.
        If _tank Is Nothing Then
            Exit Sub
        End If
        _tankData = _tank.mData
        If _tankData.fTOV Is Nothing Then
            Exit Sub
        End If
        If _tank IsNot Nothing Then

            ' Filling limits the target level to between the current level and the maximum safe
            ' height, and the volume added to the maximum safe volume minus the current volume
            ' (e.g. 100 − 80 = 20, never below 0). Emptying or decanting mirrors this downward.
            Select Case mTaskType
                Case EMTankTask.FeedWater, EMTankTask.FeedWaterOnce
                    xExpectedLevel.Minimum = _tank.mData.fLevel.GetValueOrDefault(_tank.mConfig.fMinSafeHeight)
                    xExpectedLevel.Maximum = _tank.mConfig.fMaxSafeHeight
                    NumericUpDownHelper.setValue(xExpectedLevel, _tank.mData.fLevel.GetValueOrDefault(_tank.mConfig.fMaxSafeHeight))
                    xTaskTOV.Maximum = Math.Max(0.0, _tank.mConfig.fMaxSafeVolume - _tank.mData.fTOV.Value)
                    xTOVSurge.Maximum = xTaskTOV.Maximum
                Case EMTankTask.Emit, EMTankTask.Decant
                    xExpectedLevel.Minimum = _tank.mConfig.fMinSafeHeight
                    xExpectedLevel.Maximum = _tank.mData.fLevel.GetValueOrDefault(_tank.mConfig.fMaxSafeHeight)
                    NumericUpDownHelper.setValue(xExpectedLevel, _tank.mData.fLevel.GetValueOrDefault(_tank.mConfig.fMinSafeHeight))
                    xTaskTOV.Maximum = Math.Max(0.0, _tank.mData.fTOV.Value - _tank.mConfig.fMinSafeVolume)
                    xTOVSurge.Maximum = xTaskTOV.Maximum
                Case Else
                    xExpectedLevel.Minimum = _tank.mConfig.fMinSafeHeight
                    xExpectedLevel.Maximum = _tank.mConfig.fMaxSafeHeight
                    NumericUpDownHelper.setValue(xExpectedLevel, _tank.mData.fLevel.GetValueOrDefault(_tank.mConfig.fMinSafeHeight))
                    xTaskTOV.Maximum = _tank.mConfig.fMaxSafeVolume
                    xTOVSurge.Maximum = xTaskTOV.Maximum
            End Select
            ' The level tolerance cannot exceed the width of the allowed level range.
            xLevelSurge.Maximum = xExpectedLevel.Maximum - xExpectedLevel.Minimum
            xNowTOV.Text = _tankData.fTOV.GetValueOrDefault(0D).ToString("N3")
        End If
        If mRemindData IsNot Nothing Then
            With mRemindData
                If .fExpectedType = 1 Then
                    NumericUpDownHelper.setValue(xExpectedLevel, .fExpectedValue)
                    NumericUpDownHelper.setValue(xLevelSurge, .fValueSurge)
                    xExpectedType.SelectedTab = xByLevel
                Else
                    xExpectedTOV.Text = .fExpectedValue.ToString("N3")
                    NumericUpDownHelper.setValue(xTOVSurge, .fValueSurge)
                    ' The amount shown is the distance between the stored target and the current
                    ' volume. Setting it raises xTaskTOV_ValueChanged, which rebuilds xExpectedTOV
                    ' from that amount.
                    xTaskTOV.Value = Math.Abs(.fExpectedValue - _tank.mData.fTOV.GetValueOrDefault(0D))
                    xExpectedType.SelectedTab = xByVolume
                End If
                If mRemindData.fPlaySoundNumber = -1 Then
                    xSoundPlayRepeat1.Checked = True
                ElseIf mRemindData.fPlaySoundNumber = 0 Then
                    '循环播放
                    xSoundPlayRepeat2.Checked = True
                ElseIf mRemindData.fPlaySoundNumber > 0 Then
                    '播放指定次数
                    xSoundPlayRepeat3.Checked = True
                    NumericUpDownHelper.setValue(xSoundPlayRepeatNumber, mRemindData.fPlaySoundNumber)
                End If
                xSoundFile.Text = .fSoundFile
            End With
        End If

    End Sub

    Private Sub xExpectedType_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles xExpectedType.SelectedTabChanged
        ' Switching between the level tab and the volume tab counts as an edit, so OK becomes
        ' enabled.
        checkControl(sender, EventArgs.Empty)
    End Sub


    Private Sub xNowTOV_KeyUp(sender As Object, e As KeyEventArgs) Handles xTOVSurge.KeyUp, xTaskTOV.KeyUp
        checkControl(sender, EventArgs.Empty)
    End Sub

    Private Sub xTaskTOV_ValueChanged(sender As Object, e As EventArgs) Handles xTaskTOV.ValueChanged
        '注水罐,加药罐,注水单元:
        Select Case mTaskType
            Case EMTankTask.FeedWater, EMTankTask.FeedWaterOnce
                xExpectedTOV.Text = CStr(_tankData.fTOV.GetValueOrDefault(0D) + xTaskTOV.Value)
                '排水单元,单罐排液一体化
            Case EMTankTask.Emit, EMTankTask.Decant
                xExpectedTOV.Text = CStr(_tankData.fTOV.GetValueOrDefault(0D) - xTaskTOV.Value)
        End Select
        checkControl(sender, e)
    End Sub


End Class

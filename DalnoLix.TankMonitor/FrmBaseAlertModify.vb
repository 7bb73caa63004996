' Modal dialog that creates or edits one tank alarm definition (Base_Alarm). The caller sets
' mAllAlert and, for an edit, mAlertRow before showing it. Load fills the tank, alert type and
' entity combos, then copies mAlertRow into the controls or sets a default sound for a new alarm.
' Almost every input change goes through checkControl, which rebuilds the subject and decides
' whether OK is enabled. OK rejects duplicates, writes the controls into mAlertRow (creating it if
' needed) and closes with DialogResult.OK, so the caller reads the result back from mAlertRow.
Imports System.Threading
Imports System.Reflection
Imports System.ComponentModel
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.ShareModuleV201
Public Class FrmBaseAlertModify

    ''' <summary>
    ''' Every alarm already defined, used only for the duplicate check; the OK handler calls Exists
    ''' on it without a null check, so it must be set before OK is pressed.
    ''' </summary>
    Public mAllAlert As List(Of Base_Alarm)
    ''' <summary>
    ''' Nothing means a new alarm; the OK handler then creates it, so after DialogResult.OK this
    ''' always holds the saved row, edited in place when one was supplied.
    ''' </summary>
    Public mAlertRow As Base_Alarm

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonOK.Click
        ' The button is the sender here, so the subject is regenerated and OK's enabled state
        ' reflects current input before saving.
        checkControl(sender, e)
        If Not xButtonOK.Enabled Then Exit Sub
        ' If the duplicate check below fails, the button stays disabled until another input change
        ' runs checkControl again.
        xButtonOK.Enabled = False

        Dim xCheck As New Base_Alarm
        xCheck.fObjGID = xComboBoxTank.SelectedValue
        xCheck.fAlertEntity = xComboBoxAlertEntity.SelectedValue
        xCheck.fAlertSubject = xAlertSubject.Text
        ' Duplicate rule: any other alarm (the edited row is skipped by GID) on the same tank with
        ' the same entity and subject. Example: editing alarm A on tank T with subject "LevelHigh"
        ' ignores A itself, but an alarm B on T with subject "LevelHigh" blocks the save.
        Dim alert = mAllAlert.Exists(Function(p1) (mAlertRow Is Nothing OrElse p1.fGID <> mAlertRow.fGID) AndAlso p1.fObjGID = xCheck.fObjGID AndAlso p1.fAlertEntity = xCheck.fAlertEntity AndAlso p1.fAlertSubject = xCheck.fAlertSubject)
        If alert Then
            MsgBox("当前罐的" & xCheck.fAlertSubject & "报警已存在,请使用其他报警类型.", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If

        ' GID, creator and creation time are set only for a new row, so edits keep the original
        ' values.
        If mAlertRow Is Nothing Then
            mAlertRow = New Base_Alarm
            mAlertRow.fGID = System.Guid.NewGuid
            mAlertRow.fCreator = MyHub.mBase.mUserManager.userName
            mAlertRow.fCreatTime = Date.Now
        End If

        With mAlertRow
            .fUpdateTime = Date.Now
            .fUpdator = MyHub.mBase.mUserManager.userName
            .fObjGID = xComboBoxTank.SelectedValue
            .fAlertEntity = xComboBoxAlertEntity.SelectedValue
            .fAlertType = xComboBoxAlertType.SelectedValue

            .fAlertSubject = xAlertSubject.Text

            .fAlertValue = xNumericUpDownAlertValue.Value
            .fAlertValueWave = xAlertValueWave.Value

            .fAlertContent = xAlertContent.Text
            ' Repeat encoding: -1 for the first option, 0 for the second, the number box's
            ' positive count for the third; Load decodes the same values back into the options.
            If xSoundPlayRepeat1.Checked Then
                .fSoundPlayRepeat = -1
            ElseIf xSoundPlayRepeat2.Checked Then
                .fSoundPlayRepeat = 0
            ElseIf xSoundPlayRepeat3.Checked Then
                .fSoundPlayRepeat = xSoundPlayRepeatNumber.Value
            End If

            .fSoundFile = xSoundFile.Text
            .fEnabled = xEnabled.Checked
            .fAutoEnd = xAutoReply.Checked
            ' Saving clears any temporary alert state and the captured base value.
            .inTempAlert = False
            .fChangeAlertBaseValue = Nothing
            ' For BinaryChange alarms the tank's current value of the chosen entity becomes the
            ' base. Example: current value 5.0 with alert value 2 is described in the entry
            ' balloon as triggering below 3 or above 7. The base stays Nothing if the tank or its
            ' value is not found.
            If .mAlertTypeEnum = DalnoLix.Contracts.Base.EnumAlertType.BinaryChange _
            Then
                Dim xV = MyHub.mModuleMain.mTankFarm.getTank(.fObjGID)
                If xV IsNot Nothing Then
                    Dim xV2 = xV.mData.getData(.fAlertEntity)
                    If xV2 IsNot Nothing Then
                        .fChangeAlertBaseValue = Convert.ToDouble(xV2)
                    End If
                End If
            End If
            .disableOperatorCloseSound = xDisableOperatorCloseSound.Checked
            If .fAutoEnd Then
                .enableTempChangeAlertValue = False '自动消除的报警不允许临时改变报警值，防止冲突
            Else
                .enableTempChangeAlertValue = xEnableTempChangeAlertValue.Checked
            End If
            .enableDynamicChangeAlertValue = xEnableDynamicByAirPressure.Checked

            .fRemark = String.Empty
        End With
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub FrmBaseAlertModify_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combos are filled before any SelectedValue is assigned below, so those assignments
        ' have items to match; the type list starts unfiltered.
        Dim xV = New TankLoadProxy
        xV.loadTank(DalnoLix.Contracts.Base.StatusEnum.Normal, xComboBoxTank)
        xV.loadTankAlertType(xComboBoxAlertType, Nothing)
        xV.loadTankAlertProperty(xComboBoxAlertEntity)
        Try
            Dim xRow = mAlertRow
            If mAlertRow IsNot Nothing Then
                With xRow
                    ' The entity is selected before the type because selecting an entity reloads
                    ' the type combo with a filtered list, which would discard an earlier type
                    ' selection.
                    xComboBoxTank.SelectedValue = .fObjGID
                    xComboBoxAlertEntity.SelectedValue = .fAlertEntity
                    xComboBoxAlertType.SelectedValue = .fAlertType
                    xAlertSubject.Text = .fAlertSubject

                    xNumericUpDownAlertValue.Value = .fAlertValue
                    xAlertValueWave.Value = .fAlertValueWave
                    xAlertContent.Text = .fAlertContent
                    xSoundFile.Text = .fSoundFile
                    ' Decodes the repeat value written by the OK handler.
                    xSoundPlayRepeat1.Checked = .fSoundPlayRepeat = -1
                    xSoundPlayRepeat2.Checked = .fSoundPlayRepeat = 0
                    xSoundPlayRepeat3.Checked = .fSoundPlayRepeat > 0
                    If xSoundPlayRepeat3.Checked Then
                        xSoundPlayRepeatNumber.Value = .fSoundPlayRepeat
                    End If

                    xEnabled.Checked = .fEnabled
                    xAutoReply.Checked = .fAutoEnd
                    xDisableOperatorCloseSound.Checked = .disableOperatorCloseSound
                    ' Same rule as the OK handler and xReply_CheckedChanged: auto-ended alarms
                    ' cannot use a temporary alert value.
                    If xAutoReply.Checked Then
                        xEnableTempChangeAlertValue.Enabled = False
                        xEnableTempChangeAlertValue.Checked = False
                    Else
                        xEnableTempChangeAlertValue.Checked = .enableTempChangeAlertValue
                    End If
                    xEnableDynamicByAirPressure.Checked = .enableDynamicChangeAlertValue
                End With
            Else
                ' New alarms default to a sound under the application's Sound folder.
                xSoundFile.Text = Application.StartupPath & "\Sound\ALARM6.WAV"
            End If
            ' Passing Me as sender skips the subject and OK branch, so this only sets the play
            ' button and leaves OK disabled until the user changes an input.
            checkControl(Me, e)
        Catch ex As Exception
            ' Load failures are logged and the form still opens.
            MyHub.mBase.mDebugLog.writerError("BaseAlertModify.Load", ex)
        End Try
    End Sub

    Private Sub xButtonFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles xButtonFile.Click
        xOpenFileDialog.InitialDirectory = Application.StartupPath & "\Sound"
        If xOpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            xSoundFile.Text = xOpenFileDialog.FileName
        End If
    End Sub

    ''' <summary>
    ''' Shared validator: OK and play are reset to disabled, then re-enabled. Play needs an existing
    ''' file. For any sender but the form, the subject becomes entity text plus type text (e.g.
    ''' "Level" + "High" gives "LevelHigh"), and OK needs a tank, an entity, a type and a non-blank
    ''' subject.
    ''' </summary>
    Private Sub checkControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles xSoundFile.TextChanged, xEnabled.CheckedChanged, _
    xComboBoxTank.SelectedIndexChanged, xAlertSubject.TextChanged _
    , xAlertContent.TextChanged, xNumericUpDownAlertValue.ValueChanged, xNumericUpDownAlertValue.TextChanged, _
    xSoundPlayRepeat1.CheckedChanged, xSoundPlayRepeat2.CheckedChanged, xSoundPlayRepeatNumber.ValueChanged, xAlertValueWave.ValueChanged, _
    xDisableOperatorCloseSound.CheckedChanged, xDisableOperationInWork.CheckedChanged, xEnableDynamicByAirPressure.CheckedChanged, xEnableTempChangeAlertValue.CheckedChanged
        xButtonOK.Enabled = False
        xPlaySound.Enabled = False
        If xSoundFile.Text.Length > 0 Then
            If IO.File.Exists(xSoundFile.Text) Then
                xPlaySound.Enabled = True
            End If
        End If
        If Not Me.Equals(sender) Then
            If xComboBoxAlertEntity.Text.Trim.Length > 0 AndAlso xComboBoxAlertType.Text.Trim.Length > 0 Then
                xAlertSubject.Text = String.Concat(xComboBoxAlertEntity.Text, xComboBoxAlertType.Text)
            End If
            If xComboBoxTank.SelectedIndex >= 0 AndAlso xComboBoxAlertEntity.SelectedIndex >= 0 AndAlso xComboBoxAlertType.SelectedIndex >= 0 AndAlso xAlertSubject.Text.Trim.Length <> 0 Then
                xButtonOK.Enabled = True

                ' These edition checks are reapplied on every change that enables OK, so they can
                ' uncheck the two boxes again after the user checks them.
                MyHub.mBase.mSNControler.disableAndUnCheckedIfLessThenProfessional(xEnableTempChangeAlertValue)
                MyHub.mBase.mSNControler.disableAndUnCheckedIfLessThenProfessional(xEnableDynamicByAirPressure)
                MyHub.mBase.mSNControler.disableIfLessThenProfessional(xClearTempAlertValue)
            End If
        End If
    End Sub

    Private Sub AlertConfig_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xComboBoxAlertType.SelectedIndexChanged
        checkControl(sender, e)
    End Sub

    ''' <summary>
    ''' State handed from the UI thread to the playback thread; the lock serialises playback so
    ''' overlapping clicks play one after another.
    ''' </summary>
    Dim _LockSoundObject As New Object
    Private _soundRepeatNumber As Integer = 1
    Private _soundFile As String = String.Empty
    Private Sub xPlaySound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xPlaySound.Click
        ' The preview plays three times when the second option (stored as 0) is chosen and once
        ' otherwise; the number box is not used for the preview.
        If xSoundPlayRepeat2.Checked = True Then
            _soundRepeatNumber = 3
        Else
            _soundRepeatNumber = 1
        End If
        _soundFile = xSoundFile.Text
        ' Playback runs on its own thread because WaitToComplete blocks until the sound ends.
        Dim xThread As New Thread(AddressOf playSound)
        xThread.Start()
    End Sub
    ''' <summary>
    ''' Worker-thread body: each Play call blocks, so repeats are sequential; errors are only
    ''' logged.
    ''' </summary>
    Private Sub playSound()
        Try
            SyncLock _LockSoundObject
                For xI As Integer = 1 To _soundRepeatNumber
                    My.Computer.Audio.Play(_soundFile, AudioPlayMode.WaitToComplete)
                Next
            End SyncLock
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError("PlaySound error:" & ex.Message, "PlaySound")
        End Try
    End Sub

    Private Sub xSoundPlayRepeat3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xSoundPlayRepeat3.CheckedChanged
        ' The repeat count is editable only while the third option is chosen.
        xSoundPlayRepeatNumber.Enabled = xSoundPlayRepeat3.Checked
        checkControl(sender, e)
    End Sub

    Private Sub xComboBoxAlertEntity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xComboBoxAlertEntity.SelectedIndexChanged
        Dim xV As PropertyInfo
        If xComboBoxAlertEntity.SelectedIndex >= 0 Then
            Dim xV1 As Lorvinix.ShareModule.ValueObject(Of String) = xComboBoxAlertEntity.SelectedItem
            ' The entity item's mValue names a TankData property; its attributes decide which
            ' alert types apply and which optional controls are shown.
            xV = GetType(TankData).GetProperty(xV1.mValue)
            ' Only when all three attributes are present are the type list and control visibility
            ' updated; otherwise they keep their previous state.
            If xV IsNot Nothing AndAlso xV.IsDefined(GetType(Entity.ATAlertFieldAttribute), True) AndAlso xV.IsDefined(GetType(DisplayNameAttribute), True) AndAlso xV.IsDefined(GetType(Entity.ATUnitAttribute), True) Then
                Dim xAlertField As Entity.ATAlertFieldAttribute = Attribute.GetCustomAttribute(xV, GetType(Entity.ATAlertFieldAttribute))
                Dim xProxy As New TankLoadProxy()
                xProxy.loadTankAlertType(xComboBoxAlertType, xAlertField)
                xEnableTempChangeAlertValue.Visible = xAlertField.mEnableTempAlert
                If Not xAlertField.mEnableTempAlert Then
                    xEnableTempChangeAlertValue.Checked = False
                End If
                If xAlertField.enableDynamicByProperty Then
                    xEnableDynamicByAirPressure.Visible = True
                Else
                    xEnableDynamicByAirPressure.Visible = False
                End If
                xClearTempAlertValue.Visible = xAlertField.mEnableTempAlert

                If mAlertRow IsNot Nothing Then
                    ' Only an existing row (Modified or Unchanged) sets the clear-temp button,
                    ' enabled exactly when that row is currently in a temporary alert.
                    If mAlertRow.mRowState = DataRowState.Modified OrElse mAlertRow.mRowState = DataRowState.Unchanged Then
                        xClearTempAlertValue.Enabled = mAlertRow.inTempAlert
                    End If
                End If
            End If
        End If
        checkControl(sender, e)
    End Sub

    Private Sub xNumericUpDownAlertValue_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles xNumericUpDownAlertValue.Enter
        ' The balloon is shown only when a type, an entity and a tank are selected, the tank's
        ' live value exists and the type is BinaryChange; it explains the base ± alert value
        ' thresholds.
        If xComboBoxAlertType.SelectedValue IsNot Nothing Then
            Dim xAlertType As DalnoLix.Contracts.Base.EnumAlertType = xComboBoxAlertType.SelectedValue
            If xComboBoxAlertEntity.SelectedValue IsNot Nothing Then
                Dim xAlertEntity As String = xComboBoxAlertEntity.SelectedValue
                Dim xAlertEntityText As String = xComboBoxAlertEntity.Text
                If xComboBoxTank.SelectedValue IsNot Nothing Then
                    ' Tank combo values are Guids, as used by getTank.
                    Dim xTankId = CType(xComboBoxTank.SelectedValue, System.Guid)
                    Dim xTank = MyHub.mModuleMain.mTankFarm.getTank(xTankId)
                    If xTank IsNot Nothing Then
                        Dim xTankValue = xTank.mData.getData(xAlertEntity)
                        If xTankValue IsNot Nothing AndAlso _
                        xAlertType = DalnoLix.Contracts.Base.EnumAlertType.BinaryChange Then
                            Dim xS As String = String.Format("罐{0}的{1}的当前值为{2}" & vbNewLine & _
                                                             "变化类型的报警将在满足下例条件时触发" & vbNewLine & _
                                                             "小于{2}-报警值 " & vbNewLine & _
                                                             "大于{2}+报警值", xTank.mTankName, xAlertEntityText, xTankValue.ToString)
                            xBalloon.SetBalloonText(xNumericUpDownAlertValue, xS)
                            xBalloon.ShowBalloon(xNumericUpDownAlertValue)
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows whatever text the balloon currently holds for this control; nothing here sets that
    ''' text.
    ''' </summary>
    Private Sub xAlertValueWave_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles xAlertValueWave.Enter
        xBalloon.ShowBalloon(xAlertValueWave)
    End Sub
    Private Sub xAlertValueWave_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles xAlertValueWave.Leave
        xBalloon.CloseBalloon()
    End Sub
    Private Sub xNumericUpDownAlertValue_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles xNumericUpDownAlertValue.Leave
        xBalloon.CloseBalloon()
    End Sub
    Private Sub xClearTempAlertValue_Click(sender As Object, e As EventArgs) Handles xClearTempAlertValue.Click

    End Sub

    ''' <summary>
    ''' Turning auto-end on disables and unchecks the temporary-change option; turning it off
    ''' re-enables it but leaves it unchecked.
    ''' </summary>
    Private Sub xReply_CheckedChanged(sender As Object, e As EventArgs) Handles xAutoReply.CheckedChanged
        If xAutoReply.Checked Then
            xEnableTempChangeAlertValue.Enabled = False
            xEnableTempChangeAlertValue.Checked = False
        Else
            xEnableTempChangeAlertValue.Enabled = True
        End If
        checkControl(sender, e)
    End Sub
End Class

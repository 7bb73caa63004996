' A dialog for viewing, setting and enabling a temporary alarm threshold on one tank's alarm
' configuration. The caller must set mTank and mAlarmConfig before the form loads, because Load
' calls run, which reads both to fill the labels and to bound the threshold input around the
' current level. OK writes the edits back to the configuration, saves it to the database, logs the
' change, raises a config-changed notification and closes. A global user-right event keeps saving
' tied to login state; it is subscribed in run and removed when the form is disposed.
Imports DalnoLix.Entity
Imports DevComponents.DotNetBar
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.ShareModuleV201

Public Class FMTempAlertConfig
    Implements Entity.IFormRun

    ''' <summary>
    ''' 临时报警设定关联罐
    ''' </summary>
    ''' <remarks></remarks>
    Public mTank As TankBase

    ''' <summary>
    ''' 临时报警的报警配置
    ''' </summary>
    ''' <remarks></remarks>
    Public mAlarmConfig As Base_Alarm
    ''' <summary>
    ''' Set true only after run has finished in the Load handler.
    ''' </summary>
    Public Property mLoaded As Boolean Implements Entity.IFormRun.mLoaded

    Public Sub bindEvent() Implements IFormRun.bindEvent
        AddHandler MyHub.mBase.mGlobalEvent.eUserRightChange, AddressOf userRightChange
    End Sub

    Public Sub breakEvent() Implements IFormRun.breakEvent
        If MyHub.mBase.mGlobalEvent IsNot Nothing Then
            RemoveHandler MyHub.mBase.mGlobalEvent.eUserRightChange, AddressOf userRightChange
        End If
    End Sub

    Public Sub disposeMe()
        mHalt = True
        breakEvent()
    End Sub

    Public Property mHalt As Boolean

    Public Sub run() Implements IFormRun.run
        bindEvent()
        Dim mAlertType As DalnoLix.Contracts.Base.EnumAlertType = mAlarmConfig.fAlertType
        xInfo.Text = String.Format(My.Resources.rsFMTempAlertConfig_InfoText, mTank.mTankName, DalnoLix.Entity.EnumProvider.getValueDescription(mAlertType))
        xLabTempAlertValue.Text = String.Format(My.Resources.rsFMTempAlertConfig_LabText1, DalnoLix.Entity.EnumProvider.getValueDescription(mAlertType))
        xCurrentLevel.Text = mTank.mData.fLevel.GetValueOrDefault(0)
        ' For low and low-low alarms the threshold runs from 0 up to the current level and starts
        ' 20 below it, e.g. level 150 gives range 0–150 and value 130. Without a level reading the
        ' input is left unchanged.
        If mAlertType = DalnoLix.Contracts.Base.EnumAlertType.低液位 OrElse mAlertType = DalnoLix.Contracts.Base.EnumAlertType.低低液位 Then
            If mTank.mData.fLevel.HasValue Then
                xTempAlertValue.MinValue = 0
                xTempAlertValue.MaxValue = mTank.mData.fLevel
                xTempAlertValue.Value = mTank.mData.fLevel - 20
            End If
        ElseIf mAlertType = DalnoLix.Contracts.Base.EnumAlertType.高液位 OrElse mAlertType = DalnoLix.Contracts.Base.EnumAlertType.高高液位 Then
            ' For high and high-high alarms the range runs from the current level up to the tank
            ' height and starts 20 above it, e.g. level 150 and height 400 give range 150–400 and
            ' value 170.
            If mTank.mData.fLevel.HasValue Then
                xTempAlertValue.MinValue = mTank.mData.fLevel
                xTempAlertValue.MaxValue = mTank.mConfig.fHeight
                xTempAlertValue.Value = mTank.mData.fLevel + 20
            End If
        End If
        xEableTempAlert.Checked = mAlarmConfig.inTempAlert
        ' Applies the current login state at startup rather than waiting for a rights event.
        userRightChange(Me, EventArgs.Empty)
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' Reasserts topmost and reactivates whenever focus leaves, keeping the dialog in front.
    ''' </summary>
    Private Sub FMTempAlertConfig_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Me.TopMost = True
        Me.Activate()
    End Sub

    Private Sub FMTempAlertConfig_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        disposeMe()
    End Sub

    Private Sub FMTempAlertConfig_Load(sender As Object, e As EventArgs) Handles Me.Load
        run()
        mLoaded = True
    End Sub

    Private Sub xOK_Click(sender As Object, e As EventArgs) Handles xOK.Click
        With mAlarmConfig
            ' The two field changes are bracketed by beginEdit and endEdit(True) before the record
            ' is submitted.
            .beginEdit()
            .inTempAlert = xEableTempAlert.Checked
            .tempAlertValue = xTempAlertValue.Value
            .endEdit(True)
        End With
        Using xDB As New Base_AlarmDBAccess
            xDB.updateAndSubmit(mAlarmConfig)
        End Using
        MyHub.mBase.mAppLog.addUserLog(Of Base_Alarm)(EMLogType.配置操作, MyHub.mModuleMain.getExtendKey, String.Format("修改罐{0}临时报警值", mTank.mTankName), mAlarmConfig)
        ' Raised after the database update, so subscribers act on the saved values.
        MyHub.mModuleMain.mAlert.raiseEventBaseConfigChanged()
        Me.Close()
    End Sub

    Private Sub FMTempAlertConfig_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.TopMost = True
        Me.Activate()
        Me.Focus()
    End Sub

    Private Sub userRightChange(sender As Object, e As EventArgs)
        ' The event may arrive off the UI thread, so the handler reposts itself to the form's
        ' thread before touching controls.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New EventHandler(AddressOf userRightChange), sender, e)
            Exit Sub
        End If
        ' Logged-out users can view but not save, and the hint label shows only in that case.
        Me.xOK.Enabled = MyHub.mBase.mUserManager.isLogin
        xShowNotLogin.Visible = Not MyHub.mBase.mUserManager.isLogin
    End Sub
End Class

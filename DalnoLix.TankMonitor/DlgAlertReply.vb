' Modal dialog for writing a reply to an alarm, with the current user and time filled in on load.
' The caller sets mAlert before showing it and reads mContent after OK. If the alarm's class
' config has an active temporary alert that may be cleared, a button clears it, saves it, logs it
' and announces the change.
Imports System.Windows.Forms

Public Class DlgAlertReply

    Public Property mAlert As DataAlarm
    ''' <summary>
    ''' Backed by the text box rather than a field, so setting it fills the box and reading it
    ''' returns the typed reply.
    ''' </summary>
    Public Property mContent As String
        Get
            Return Me.xContent.Text
        End Get
        Set(value As String)
            Me.xContent.Text = value
        End Set
    End Property

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub


    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub DlgAlertReply_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Me.xContent.Focus()
    End Sub

    Private Sub DlgAlertReply_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.xUser.Text = MyHub.mBase.mUserName
        Me.xTime.Text = Date.Now.ToString()
 
        ' With no alarm, or an empty class GID, no config is loaded and the clear button keeps its
        ' designer state.
        If Me.mAlert IsNot Nothing Then
            If Me.mAlert.fClassGID <> Guid.Empty Then
                _AlertConfig = MyHub.mModuleMain.mAlert.getAlarmConfigByGID(Me.mAlert.fClassGID)
                If (_AlertConfig IsNot Nothing) Then
                    xCancelTempAlert.Enabled = _AlertConfig IsNot Nothing AndAlso _AlertConfig.inTempAlert AndAlso _
                    _AlertConfig.enableClearTempAlertValue
                End If
                
            End If
        End If
    End Sub

    Private _AlertConfig As Base_Alarm
    Private Sub xCancelTempAlert_Click(sender As System.Object, e As System.EventArgs) Handles xCancelTempAlert.Click
        If _AlertConfig IsNot Nothing Then
            With _AlertConfig
                ' The flag changes between beginEdit and endEdit(True), then the config is
                ' submitted and the log names the tank found by fObjGID.
                .beginEdit()
                .inTempAlert = False
                .endEdit(True)
            End With

            Using dal As New Base_AlarmDBAccess
                dal.submit(_AlertConfig, "")
            End Using

            Dim xTankName As String = MyHub.mModuleMain.mTankFarm.getTankNameByGID(_AlertConfig.fObjGID)
            MyHub.mBase.mAppLog.addUserLog(EMLogType.edit, MyHub.mModuleMain.getExtendKey, _
                                               String.Format("取消了罐{0}临时报警值", xTankName),
                                               _AlertConfig)
            ' Tells other listeners the alarm config changed.
            MyHub.mModuleMain.mAlert.raiseEventBaseConfigChanged()
        End If

    End Sub
End Class

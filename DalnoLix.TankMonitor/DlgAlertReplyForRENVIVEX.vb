' A dialog for replying to an alarm: on load it shows the current user and time and sets the stop
' time to now. OK closes it only after a service number is entered, and the caller then reads
' mContent.
Imports DalnoLix.Base
Imports DalnoLix.Entity
Public Class DlgAlertReplyForRENVIVEX
    Public Property mAlert As DataAlarm
        Get
            Return _mAlert
        End Get
        Set(value As DataAlarm)
            _mAlert = value
        End Set
    End Property
    Dim _mAlert As DataAlarm
    Dim _AlertConfig As Base_Alarm
    Public ReadOnly Property mContent As String
        Get
            ' The time is followed directly by the service number label with no separator, so an
            ' input of " A1 " gives 停泵时间：<time>服务单号A1.
            Return String.Format("停泵时间：{0}服务单号{1}", Me.xStopTime.Value, xServerNumber.Text.Trim)
        End Get
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Input made only of spaces counts as empty, and returning without setting DialogResult
        ' keeps the dialog open so the number can be entered.
        If (Me.xServerNumber.Text.Trim.Length <= 0) Then
            MsgBox("请输入服务单号。", , MyHub.mBase.appTitle)
            Return
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub DlgAlertReply_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.xStopTime.Focus()
    End Sub

    Private Sub DlgAlertReply_Load(sender As Object, e As EventArgs) Handles Me.Load
        xUser.Text = MyHub.mBase.mUserName
        xTime.Text = Date.Now.ToString
        xStopTime.Value = Date.Now
    End Sub

End Class

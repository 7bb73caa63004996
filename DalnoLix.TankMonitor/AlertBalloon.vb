''' <summary>
''' The pop-up of a new alarm (TankAlert.showAlertBalloon): its subject as caption, its content,
''' value and time as text. It closes itself after a while or with its close button.
''' </summary>
Public Class AlertBalloon
    Inherits DevComponents.DotNetBar.Balloon

    Private ReadOnly _Text As New Label With {.Dock = DockStyle.Fill, .Padding = New Padding(8, 24, 8, 8)}
    Private _AlertData As DataAlarm

    Public Sub New()
        Me.Size = New Size(400, 140)
        Me.AutoClose = True
        Me.AutoCloseTimeOut = 30
        Me.Controls.Add(_Text)
    End Sub

    Public Property mAlertData As DataAlarm
        Get
            Return _AlertData
        End Get
        Set(value As DataAlarm)
            _AlertData = value
            If value Is Nothing Then Return
            Me.CaptionText = value.fAlertSubject
            Me.Text = value.fAlertSubject
            _Text.Text = String.Format("{0}{1}{2}{1}{3:yyyy-MM-dd HH:mm:ss}", value.fAlertContent, Environment.NewLine, value.fAlertValue, value.fAlertTime)
        End Set
    End Property
End Class

' Shows a message in a status-bar label, coloured by its status, and clears it after an optional
' timeout. showHelp moves itself onto the bar's thread when needed, and Dispose stops the timer
' and releases both controls.
Imports DevComponents.DotNetBar
Imports DalnoLix.Contracts.Base

''' <summary>
''' Shows a form's help and error messages in a label of its status bar; a message with a close
''' time is cleared after that many milliseconds.
''' </summary>
Public Class HelpAgent
    Implements IDisposable

    Private _Bar As Bar
    Private _Label As LabelItem
    Private WithEvents _Timer As Timer

    Public Sub New(pBar As Bar, pLabel As LabelItem)
        _Bar = pBar
        _Label = pLabel
        _Timer = New Timer
    End Sub

    Public Sub showHelp(pMessage As String, Optional pMsgStatus As EMMessageStatus = EMMessageStatus.none, Optional pAutoCloseMS As Integer = 0)
        If _Label Is Nothing Then Return
        ' Off the bar's thread, the call is queued there with the same arguments and returns at
        ' once.
        If _Bar IsNot Nothing AndAlso _Bar.InvokeRequired Then
            _Bar.BeginInvoke(New Action(Of String, EMMessageStatus, Integer)(AddressOf showHelp), pMessage, pMsgStatus, pAutoCloseMS)
            Return
        End If
        ' Stopping first means an older auto-close cannot clear this newer message.
        _Timer.Stop()
        _Label.Text = pMessage
        Select Case pMsgStatus
            Case EMMessageStatus.hasError, EMMessageStatus.fail
                _Label.ForeColor = Drawing.Color.Red
            Case EMMessageStatus.warning
                _Label.ForeColor = Drawing.Color.DarkOrange
            Case Else
                _Label.ForeColor = Drawing.SystemColors.ControlText
        End Select
        ' Zero or a negative value keeps the message until the next showHelp.
        If pAutoCloseMS > 0 Then
            _Timer.Interval = pAutoCloseMS
            _Timer.Start()
        End If
    End Sub

    Private Sub _Timer_Tick(sender As Object, e As EventArgs) Handles _Timer.Tick
        ' Stopped so the clear runs only once per message.
        _Timer.Stop()
        If _Label IsNot Nothing Then _Label.Text = String.Empty
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _Timer IsNot Nothing Then
            _Timer.Stop()
            _Timer.Dispose()
            _Timer = Nothing
        End If
        ' With the label cleared, later showHelp calls return at the first check.
        _Label = Nothing
        _Bar = Nothing
    End Sub
End Class

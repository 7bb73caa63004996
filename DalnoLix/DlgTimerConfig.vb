''' <summary>
''' Dialog that edits one timer schedule string through the embedded xTimerConfig control. Setting
''' mTimerInfo pushes a non-empty value into the control. OK calls saveData(True); if that throws, a
''' message box shows and the dialog stays open, otherwise the control's string is copied back and
''' the dialog closes with OK. Cancel closes without copying.
''' </summary>
Public Class DlgTimerConfig
    Private _TimerInfo As String
    Public mTimerType As CommTimer.EnumCommTimerType
    Public mTimerModule As ExtendModuleEnum

    Public Property mTimerInfo() As String
        Get
            Return _TimerInfo
        End Get
        Set(ByVal value As String)
            _TimerInfo = value
            If Not String.IsNullOrEmpty(value) Then
                xTimerConfig.mTimerInfo = value
            End If

        End Set
    End Property
    Private Sub xOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xOK.Click
        Try
            xTimerConfig.saveData(True)
        Catch ex As Exception
            MsgBox(ex.Message, , MyHub.mBase.appTitle)
            Return
        End Try
        _TimerInfo = xTimerConfig.mTimerInfo
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub xCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class

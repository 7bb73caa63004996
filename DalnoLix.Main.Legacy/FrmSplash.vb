''' <summary>
''' Shows the splash image when loaded and listens to the shared global event source in mBase for
''' busy-status messages. Only Busy messages change the info label; Idle messages are ignored.
''' Events raised off the UI thread are re-posted to it with BeginInvoke, and closing the form drops
''' the subscription so later messages no longer reach it.
''' </summary>
Friend Class FrmSplash

    Private WithEvents _GlobalEvent As GlobalEvent
    Private Sub FrmSplash_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

    End Sub
    Private Sub FrmSplash_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        _GlobalEvent = Nothing
    End Sub
    Private Sub FrmSplash_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.BackgroundImage = My.Resources.rSplashMAX
        _GlobalEvent = mBase.mGlobalEvent
    End Sub

    Private Sub _GlobalEvent_eBusyStatus(ByVal e As BusyEventArgs) Handles _GlobalEvent.eBusyStatus
        If e.mBusyStatus = BusyStatusEnum.Busy Then
            If Me.InvokeRequired Then
                Dim d As New _GlobalEvent_eBusyCaller(AddressOf _GlobalEvent_eBusyStatus)
                Me.BeginInvoke(d, New Object() {e})
            Else
                xInfo.Text = e.mInfo
                xInfo.Refresh()
            End If
        End If
    End Sub

    Private Delegate Sub _GlobalEvent_eBusyCaller(ByVal e As BusyEventArgs)

End Class

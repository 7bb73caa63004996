' Splash form shown during start-up that displays the splash bitmap and echoes system busy
' messages raised on the global event object until it closes.
Option Strict Off
Option Explicit On
Imports DalnoLix.Entity
Imports DalnoLix.Base
Friend Class FrmSplash
	
	Dim WithEvents _GlobalEvent As GlobalEvent
	
	
	Private Sub FrmSplash_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Clearing the WithEvents field detaches the busy handler once the splash is closed.
		_GlobalEvent = Nothing
	End Sub
	
    Private Sub FrmSplash_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.BackgroundImage = My.Resources.rSplash
        _GlobalEvent = MyHub.mBase.mGlobalEvent
    End Sub
	
    Private Delegate Sub _GlobalEvent_eBusyCaller(ByVal e As BusyEventArgs)
	Private Sub _GlobalEvent_eBusyStatus(ByVal e As BusyEventArgs) Handles _GlobalEvent.eBusyStatus
		If e.mBusyStatus = BusyStatusEnum.InfoSystem Then
			' Messages raised off the UI thread are posted back to this same handler with
			' BeginInvoke; Refresh repaints the label at once, since start-up runs on the UI
			' thread before the message loop begins.
			If Me.InvokeRequired Then
				Dim d As _GlobalEvent_eBusyCaller = New _GlobalEvent_eBusyCaller(AddressOf _GlobalEvent_eBusyStatus)
				Me.BeginInvoke(d, New Object() {e})
			Else
				xInfo.Text = e.mInfo
				xInfo.Refresh()
			End If
		End If
	End Sub
End Class

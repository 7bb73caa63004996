''' <summary>
''' Event data that carries the new mode after a mode change.
''' </summary>
Public Class LTDModeChangedEventArgs
	Inherits EventArgs

	Public mCurrentMode As EMLTDMode

	Sub New(ByVal pMode As EMLTDMode)
		mCurrentMode = pMode
	End Sub
End Class

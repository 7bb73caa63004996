''' <summary>
''' Event data that carries the loaded GaugeLTDData to event handlers.
''' </summary>
Public Class LTDProfileDataLoadedEventArgs
	Inherits EventArgs

	Public mData As GaugeLTDData

	Sub New(ByVal pData As GaugeLTDData)
		mData = pData
	End Sub
End Class

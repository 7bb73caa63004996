''' <summary>
''' Contract for items exposing a read-only Guid and name.
''' </summary>
Public Interface IData
	ReadOnly Property mGID() As Guid
	ReadOnly Property mName() As String
End Interface

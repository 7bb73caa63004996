''' <summary>
''' Base for incoming packets, which subclasses fill from raw bytes through parse. Setting
''' mResponseBuffer also refreshes mResponseString with the ASCII text of the bytes, or an empty
''' string for an empty list, so ToString shows the last buffer assigned; the setter reads Count, so
''' the list assigned must not be Nothing. Equals compares two buffers byte by byte in order, and an
''' empty or missing buffer hashes to 0. Disposal clears the buffer and drops it and the linked
''' request, so the buffer views need a new buffer before they are used again.
''' </summary>
Public MustInherit Class PacketResponseBase
	Inherits PacketProtocolBase
	Implements IEqualityComparer(Of PacketResponseBase)
	Private _responseBuffer As List(Of Byte)
	Property mResponseBuffer As List(Of Byte)
		Get
			Return _responseBuffer
		End Get
		Set(value As List(Of Byte))
			_responseBuffer = value
			If _responseBuffer.Count > 0 Then
				Me.mResponseString = System.Text.Encoding.ASCII.GetString(_responseBuffer.ToArray)
			Else
				Me.mResponseString = String.Empty
			End If
		End Set
	End Property
	Public ReadOnly Property mResponseBufferBytes As Byte()
		Get
			Return mResponseBuffer.ToArray
		End Get
	End Property
	Public Overrides Function ToString() As String
		Return Me.mResponseString
	End Function
	Public Function toResponseHexString() As String
		Return ShareModule.WSBinaryAccess.binary2HexString(Me.mResponseBuffer.ToArray)
	End Function
	Public Function toResponseString() As String
		Return System.Text.Encoding.ASCII.GetString(Me.mResponseBuffer.ToArray)
	End Function
	Protected Sub New()
	End Sub


	Public MustOverride Function parse(ByVal pBytes As List(Of Byte)) As Boolean

#Region "IDisposable"

	Private disposedValue As Boolean = False
	Protected Overrides Sub Dispose(disposing As Boolean)
		If Not Me.disposedValue Then
			If disposing Then
				If _responseBuffer IsNot Nothing Then _responseBuffer.Clear()
			End If
			_responseBuffer = Nothing
			_Request = Nothing
		End If
		Me.disposedValue = True
		MyBase.Dispose(disposing)
	End Sub
#End Region

	Public Overloads Function Equals(x As PacketResponseBase, y As PacketResponseBase) As Boolean Implements IEqualityComparer(Of PacketResponseBase).Equals
		If x Is Nothing AndAlso y Is Nothing Then Return True
		If x Is Nothing AndAlso y IsNot Nothing Then Return False
		If x IsNot Nothing AndAlso y Is Nothing Then Return False

		Return x.mResponseBuffer.SequenceEqual(y.mResponseBuffer)
	End Function

	Public Overloads Function GetHashCode(obj As PacketResponseBase) As Integer Implements IEqualityComparer(Of PacketResponseBase).GetHashCode
		If obj Is Nothing Then Return 0 Else If obj.mResponseBuffer Is Nothing OrElse obj.mResponseBuffer.Count <= 0 Then Return 0
		' Adds up the bytes, so byte order does not matter. The comm address is not used, to match
		' Equals. For example, bytes {&H30, &H31} give 48 + 49 = 97.
		Dim tmpHashCode As Integer = 0
		For Each aByte As Byte In obj.mResponseBuffer
			tmpHashCode += aByte
		Next
		Return tmpHashCode
	End Function
End Class

' Base for outgoing packets: subclasses build their bytes with createRequestBytes and check
' replies with compareAnswer, while the bytes kept in mRequestBuffer drive the hex and ASCII
' views, equality and hashing. One completion callback can be registered and run through
' callCompletedHandler. mRequestTime records each send and also takes the first send time while
' the try counter is still zero or less. Disposal clears and drops the buffer and the response
' before the base dispose runs.
Imports DalnoLix.ShareModule
Imports System.Linq

Public MustInherit Class PacketRequestBase
	Inherits PacketProtocolBase
	Implements IEqualityComparer(Of PacketRequestBase)
	Public mResponse As PacketResponseBase '給client用.....
	Public mIsRemotingRequest As Boolean = False

	Private _completedCallBack As System.Func(Of Object, Lorvinix.ShareModule.SuccessFailResult)
	Public Sub addCompletedCallBack(pCallBack As System.Func(Of Object, Lorvinix.ShareModule.SuccessFailResult))
		' A later call replaces the earlier callback; only one is kept.
		_completedCallBack = pCallBack
	End Sub

	Public Function callCompletedHandler(pState As Object) As Lorvinix.ShareModule.SuccessFailResult
		If _completedCallBack IsNot Nothing Then
			Return _completedCallBack(pState)
		Else
			' With no callback set, the shared do-nothing result is returned rather than Nothing.
			Return Lorvinix.ShareModule.SuccessFailResult.mDoNothingResult
		End If
	End Function

	Public MustOverride Function compareAnswer(pData As PacketResponseBase) As Boolean
	Public MustOverride Function createRequestBytes() As Byte()
	Public mRequestBuffer As New List(Of Byte)

	Public Function toRequestHexString() As String
		Return WSBinaryAccess.binary2HexString(Me.mRequestBuffer.ToArray)
	End Function
	Public Function toRequestString() As String
		Return System.Text.Encoding.ASCII.GetString(Me.mRequestBuffer.ToArray)
	End Function
	Public Overrides Function ToString() As String
		Return toRequestHexString()
	End Function
	Public ReadOnly Property mRequestBufferBytes As Byte()
		Get
			Return mRequestBuffer.ToArray
		End Get
	End Property
	Private _requestTime As Date?
	''' <summary>
	''' 此封包最後一次送出時間(多次重覆時會修改時間)
	''' </summary>
	Public Property mRequestTime As Date?
		Get
			Return _requestTime
		End Get
		Set(value As Date?)
			' The first send time is taken only while mTryCounter is 0 or less, so the time must
			' be set before the counter is raised for the first send.
			If Me.mTryCounter <= 0 Then '初次送出
				Me.mFirstRequestTime = value
			End If
			_requestTime = value
		End Set
	End Property
	Public mFirstRequestTime As Date?
#Region "IDisposable"

	Private disposedValue As Boolean = False
	Protected Overrides Sub Dispose(disposing As Boolean)
		If Not Me.disposedValue Then
			If disposing Then
				If Me.mRequestBuffer IsNot Nothing Then
					Me.mRequestBuffer.Clear()
				End If
			End If
			' After disposal the buffer is Nothing, so the string, byte and hash views that read
			' it should be used only before then.
			Me.mRequestBuffer = Nothing
			Me.mResponse = Nothing
		End If
		Me.disposedValue = True
		MyBase.Dispose(disposing)

	End Sub
#End Region
	Protected Sub New()
	End Sub

	Public Overridable Overloads Function Equals(x As PacketRequestBase, y As PacketRequestBase) As Boolean Implements IEqualityComparer(Of PacketRequestBase).Equals
		If x Is Nothing AndAlso y Is Nothing Then Return True
		If x Is Nothing AndAlso y IsNot Nothing Then Return False
		If x IsNot Nothing AndAlso y Is Nothing Then Return False
		If Object.ReferenceEquals(x, y) Then Return True

		If x.mCommAddress <> y.mCommAddress Then Return False
		' Two requests are equal when the comm addresses match and the buffers hold the same bytes
		' in the same order; a Nothing buffer counts as empty.
		Return If(x.mRequestBuffer, New List(Of Byte)).SequenceEqual(If(y.mRequestBuffer, New List(Of Byte)))
	End Function

	Public Overridable Overloads Function GetHashCode(obj As PacketRequestBase) As Integer Implements IEqualityComparer(Of PacketRequestBase).GetHashCode
		If obj Is Nothing Then Return 0
		' Uses the packet's own GetHashCode override below.
		Return obj.GetHashCode
	End Function

	Public Overrides Function GetHashCode() As Integer
		' XORs the comm address with each byte; address 1 with bytes {&H03, &H05} gives 1 Xor 3
		' Xor 5 = 7. XOR ignores byte order, so packets equal by Equals always hash alike.
		If Me.mRequestBuffer Is Nothing OrElse Me.mRequestBuffer.Count <= 0 Then Return Me.mCommAddress
		Dim tmpHashCode As Integer = Me.mCommAddress
		For Each aByte As Byte In Me.mRequestBuffer
			tmpHashCode = tmpHashCode Xor aByte
		Next
		Return tmpHashCode
	End Function

End Class

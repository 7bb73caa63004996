''' <summary>
''' 需与协议进行交互的对象需实现此接口
''' </summary>
Public Interface IProtocolRequest
    ReadOnly Property mRWLockWaitCommand() As System.Threading.ReaderWriterLock
    ''' <summary>
    ''' Pending command packet for this gauge; mRWLockWaitCommand accompanies it.
    ''' </summary>
    Property mWaitCommandQueue() As PacketProtocolBase
    ReadOnly Property mAddress() As Integer
End Interface

Imports DalnoLix.Entity
''' <summary>
''' Requests expose one method and hand out commands one at a time.
''' </summary>
Public Interface IProtocolRequest
    ''' <summary>
    ''' 获取下一个等待中的指令，一直获取，直到所有指令结束
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function getFirstWaitCommand() As PacketRequestBase

    ''' <summary>
    ''' The waiting commands of the gauge or port, their lock and count, and its address (the
    ''' request adapters queue into them).
    ''' </summary>
    ReadOnly Property mRWLockWaitCommand As System.Threading.ReaderWriterLockSlim
    ReadOnly Property mWaitCommandQueue As Queue(Of PacketRequestBase)
    ReadOnly Property mWaitCommandQueueCount As Integer
    ReadOnly Property mAddress As Integer
End Interface

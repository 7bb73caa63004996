' Holds the begin, send-end and receive-end indexes of one batch of items, with read counters, a
' last-batch flag and a lazily created reader-writer lock. Clone copies only the three indexes and
' the flag, so a copy starts with zeroed counters and its own lock. Dispose releases the lock
' once.
Imports System.Threading

Public Class ModbusItemIndex
    Implements ICloneable, IDisposable
    '读取
    Public mModbusItemReadNumber As Integer = 0
    Public mModbusItemReadCounter As Integer = 0
    Public mBeginItemIndex As Integer = -1
    Public mSendItemEndIndex As Integer = -1
    Public mReceiveItemEndIndex As Integer = -1
    Public mLast As Boolean = False

    Public ReadOnly Property mRWLockItemIndex As ReaderWriterLockSlim
        Get
            If _RWLockItemIndex Is Nothing Then
                Dim mNewLock As New ReaderWriterLockSlim
                ' If another thread installed a lock first, CompareExchange returns that lock and
                ' this spare one is disposed, so every caller shares one instance.
                If Interlocked.CompareExchange(Of ReaderWriterLockSlim)(_RWLockItemIndex, mNewLock, Nothing) IsNot Nothing Then
                    mNewLock.Dispose()
                End If
            End If
            Return _RWLockItemIndex
        End Get
    End Property
    Private _RWLockItemIndex As ReaderWriterLockSlim
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim mTemp As New ModbusItemIndex
        mTemp.mBeginItemIndex = mBeginItemIndex
        mTemp.mSendItemEndIndex = mSendItemEndIndex
        mTemp.mReceiveItemEndIndex = mReceiveItemEndIndex
        mTemp.mLast = mLast
        Return mTemp
    End Function
#Region "IDisposable Support"
    Private disposedValue As Boolean ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' disposedValue keeps a second Dispose call from disposing the lock again.
        If Not Me.disposedValue Then
            If Not _RWLockItemIndex Is Nothing Then
                _RWLockItemIndex.Dispose()
            End If

            _RWLockItemIndex = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' Visual Basic 添加此代码是为了正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。将清理代码放入上面的 Dispose(disposing As Boolean)中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region
End Class

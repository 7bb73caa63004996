Imports System.Threading
Imports Lorvinix.ShareModule

''' <summary>
''' A named reader/writer lock (ReaderWriterLockSlim) whose try-enter calls hand back a
''' SuccessFailResult, so callers chain the guarded work with trueNext or stop with throwIfFalse.
''' </summary>
Public Class RWLockProxy
    Implements IDisposable

    Private _Lock As ReaderWriterLockSlim

    ''' <summary>
    ''' Name of the lock, shown in the fail info of a timed-out try-enter.
    ''' </summary>
    Public Property mName As String = String.Empty

    Public Sub New(pRecursionPolicy As LockRecursionPolicy)
        _Lock = New ReaderWriterLockSlim(pRecursionPolicy)
    End Sub

    Public Function tryEnterReadLock(pMillisecondsTimeout As Integer) As SuccessFailResult
        If _Lock.TryEnterReadLock(pMillisecondsTimeout) Then
            Return SuccessFailResult.createSuccessResult(mName)
        End If
        Return SuccessFailResult.createFailResult(String.Format("read lock {0} timed out after {1} ms", mName, pMillisecondsTimeout))
    End Function

    Public Function tryEnterWriteLock(pMillisecondsTimeout As Integer) As SuccessFailResult
        If _Lock.TryEnterWriteLock(pMillisecondsTimeout) Then
            Return SuccessFailResult.createSuccessResult(mName)
        End If
        Return SuccessFailResult.createFailResult(String.Format("write lock {0} timed out after {1} ms", mName, pMillisecondsTimeout))
    End Function

    Public Sub enterReadLock()
        _Lock.EnterReadLock()
    End Sub

    Public Sub exitReadLock()
        _Lock.ExitReadLock()
    End Sub

    Public Sub exitWriteLock()
        _Lock.ExitWriteLock()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Lock.Dispose()
    End Sub
End Class

' Throttles and debounces work per Guid key for callers on many threads. One dictionary holds the
' last accepted time for each key. updateRequest and updateRequestAndReturnTime let a key through
' only when enough time has passed since it was last accepted. allReturnAndClear,
' timeoutReturnAndClear, removeKey and an age sweep run from the update methods drain or trim that
' same dictionary. A second dictionary of per-key counters backs updateRequestLastWin, where only
' the last call in a burst wins after a sleep. Each dictionary has its own reader-writer lock,
' taken as an upgradeable read for checks and as a write lock for changes; a lock timeout comes
' back as a fail, unknown or later result rather than an exception.
Imports Lorvinix.ShareModule

Public Class UpdateFrequencyController
    Implements IDisposable

#Region "全局"

    ''' <summary>
    ''' Process-wide instance built on the first read of mGlobal with a 24-hour retention;
    ''' _GlobalLock makes sure that concurrent first reads create only one instance.
    ''' </summary>
    Private Shared _Global As UpdateFrequencyController
    Private Shared _GlobalLock As New Object
    Public Shared ReadOnly Property mGlobal As UpdateFrequencyController
        Get
            SyncLock _GlobalLock
                If _Global Is Nothing Then
                    _Global = New UpdateFrequencyController(24)
                End If
            End SyncLock
            Return _Global
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Holds the last accepted time for each key and is guarded by _keysRWLock inside this class;
    ''' entries leave through the clearing methods, through removeKey, or through clearOld once they
    ''' are older than _RetentionHour hours.
    ''' </summary>
    Friend _keys As New Dictionary(Of Guid, DateTime)
    ''' <summary>
    ''' SupportsRecursion lets a thread re-enter locks it already holds, yet the update methods
    ''' still return early when the calling thread already holds the upgradeable read lock.
    ''' </summary>
    Friend _keysRWLock As New Threading.ReaderWriterLockSlim(Threading.LockRecursionPolicy.SupportsRecursion)
    ''' <summary>
    ''' Time of the last age sweep; because it starts at construction, the first sweep happens only
    ''' after _RetentionHour hours have passed.
    ''' </summary>
    Dim _clearSelfDoTime As DateTime = DateTime.Now
    Dim _RetentionHour As Integer = 24
    Public Sub New(pRetentionHour As Integer)
        _RetentionHour = pRetentionHour
    End Sub

    ''' <summary>
    ''' 所有总安全，已优化，完成
    ''' </summary>
    ''' <returns>已获取到的所有数据</returns>
    Public Function allReturnAndClear() As SuccessFailResult(Of Dictionary(Of Guid, DateTime))

        ' Waits up to 3 seconds for exclusive access; on timeout the dictionary is left untouched
        ' and a fail result names the method.
        If Not _keysRWLock.TryEnterWriteLock(3000) Then
            Return SuccessFailResult(Of Dictionary(Of Guid, DateTime)).createFail(String.Format(My.Resources.rsCannotWriterLockFmt, "UpdateFrequencyController.allReturnAndClear"))
        End If
        Try
            Dim mKeys = _keys
            ' The copy is taken before Clear so that the returned dictionary survives the clearing
            ' of _keys; an empty _keys gives an empty success result.
            Dim mReturnKeys = mKeys.ToDictionary(Function(p) p.Key, Function(p) p.Value)
            _keys.Clear()
            Return SuccessFailResult(Of Dictionary(Of Guid, DateTime)).createSuccess(mReturnKeys)
        Finally
            _keysRWLock.ExitWriteLock()
        End Try
    End Function
    ''' <summary>
    ''' 超时时间
    ''' </summary>
    ''' <param name="pTimeoutMS">超时时间</param>
    ''' <returns>超时数据</returns>
    Public Function timeoutReturnAndClear(pTimeoutMS As Integer) As SuccessFailResult(Of Dictionary(Of Guid, DateTime))


        ''使用【升级可读锁】，只监测是否需要写入
        If Not _keysRWLock.TryEnterUpgradeableReadLock(3000) Then
            Return SuccessFailResult(Of Dictionary(Of Guid, DateTime)).createFail(String.Format(My.Resources.rsCannotUpgradeableReadLockFmt, "UpdateFrequencyController.timeoutReturnAndClear"))
        End If
        Try
            ' One timestamp is used for every entry in the scan; with pTimeoutMS 5000, an entry
            ' stamped 6 seconds ago is collected, while one stamped exactly 5000 ms ago stays,
            ' because the test is strictly greater.
            Dim mTime = DateTime.Now
            Dim mNeedRemoveDict As New Dictionary(Of Guid, DateTime)
            Dim mKeys = _keys
            For Each mKV In mKeys
                Dim mRTSpan = mTime.Subtract(mKV.Value)
                If mRTSpan.TotalMilliseconds > pTimeoutMS Then
                    mNeedRemoveDict.Add(mKV.Key, mKV.Value)
                End If
            Next
            ' The write lock is requested only when something is to be removed, so a scan that
            ' finds nothing never blocks readers; if the write lock times out, nothing is removed
            ' and a fail result is returned.
            If mNeedRemoveDict.Count > 0 Then
                If Not _keysRWLock.TryEnterWriteLock(3000) Then
                    Return SuccessFailResult(Of Dictionary(Of Guid, DateTime)).createFail(String.Format(My.Resources.rsCannotWriterLockFmt, "UpdateFrequencyController.timeoutReturnAndClear"))
                End If
                Try
                    For Each mKV In mNeedRemoveDict
                        _keys.Remove(mKV.Key)
                    Next
                Finally
                    _keysRWLock.ExitWriteLock()
                End Try

            End If
            ' Returns the removed entries with their stored times; an empty dictionary means no
            ' entry was old enough.
            Return SuccessFailResult(Of Dictionary(Of Guid, DateTime)).createSuccess(mNeedRemoveDict)
        Finally
            _keysRWLock.ExitUpgradeableReadLock()
        End Try
    End Function
    Public Function removeKey(pKey As Guid) As SuccessFailResult
        If Not _keysRWLock.TryEnterUpgradeableReadLock(3000) Then
            Return SuccessFailResult.createFail(String.Format(My.Resources.rsCannotUpgradeableReadLockFmt, "UpdateFrequencyController.removeKey"))
        End If
        Try
            ' A missing key needs no write lock and still gives success, so removing an absent key
            ' is not an error.
            If _keys.ContainsKey(pKey) Then
                If Not _keysRWLock.TryEnterWriteLock(3000) Then
                    Return SuccessFailResult.createFail(String.Format(My.Resources.rsCannotWriterLockFmt, "UpdateFrequencyController.removeKey"))
                End If
                Try
                    _keys.Remove(pKey)
                Finally
                    _keysRWLock.ExitWriteLock()
                End Try
            End If
            Return SuccessFailResult.mSuccess
        Finally
            _keysRWLock.ExitUpgradeableReadLock()
        End Try
    End Function
    ''' <summary>
    ''' 更新时间并且判断是否在pIntervalMS时间外,如果一直有更新会导致通道一直不执行，慎用
    ''' </summary>
    ''' <param name="pKeyGID">代码</param>
    ''' <param name="pIntervalMS">间隔</param>
    ''' <returns>返回是否在间隔外的结果</returns>
    Public Function updateRequest(pKeyGID As Guid, pIntervalMS As Integer) As OKCancelResult
        ' One timestamp serves the sweep check, the stored value and the interval test.
        Dim mNow = DateTime.Now
        Try
            '尝试清理长时间数据
            If mNow.Subtract(_clearSelfDoTime).TotalHours > _RetentionHour Then
                ' clearOld runs before this method takes the lock and takes its own;
                ' _clearSelfDoTime is reset even when clearOld could not get its lock and returned
                ' without sweeping.
                clearOld()
                _clearSelfDoTime = mNow
            End If
            ' A thread already inside the upgradeable read lock gets an unknown result instead of
            ' re-entering; pIntervalMS also serves as the lock wait, so a short interval means a
            ' short wait.
            If _keysRWLock.IsUpgradeableReadLockHeld Then
                Return OKCancelResult.mUnknow
            End If
            If Not _keysRWLock.TryEnterUpgradeableReadLock(pIntervalMS) Then
                Return OKCancelResult.mUnknow
            End If
            Try
                ' The first request for a key is always accepted and records its time.
                If Not _keys.ContainsKey(pKeyGID) Then
                    If Not _keysRWLock.TryEnterWriteLock(pIntervalMS) Then
                        Return OKCancelResult.mUnknow
                    End If
                    Try
                        _keys.Add(pKeyGID, mNow)
                        Return OKCancelResult.mOK
                    Finally
                        _keysRWLock.ExitWriteLock()
                    End Try
                End If
                Dim mLastTime = _keys(pKeyGID)
                ' Only an accepted request moves the stored time; with pIntervalMS 1000, calls at
                ' 0, 400 and 1200 ms give OK, Cancel and OK, because the 400 ms call left the
                ' stamp at 0.
                If mNow.Subtract(mLastTime).TotalMilliseconds < pIntervalMS Then
                    Return OKCancelResult.mCancel
                End If
                _keys(pKeyGID) = mNow
                Return OKCancelResult.mOK
            Finally
                _keysRWLock.ExitUpgradeableReadLock()
            End Try
        Catch ex As Exception
            ' Any exception, such as a call after Dispose has set the lock to Nothing, becomes an
            ' exception-cancel result.
            Return OKCancelResult.createExceptionCancel("UpdateFrequencyController.mGlobal.updateRequest failed", ex)
        End Try
    End Function

#Region "不影响调用方的单次更新"
    ''' <summary>
    ''' Per-key count of updateRequestLastWin calls; each call raises it, and the key is removed
    ''' once a call finds that it was the last.
    ''' </summary>
    Friend _lastWinKeys As New Dictionary(Of Guid, Integer)
    Friend _lastWinKeysRWLock As New Threading.ReaderWriterLockSlim(Threading.LockRecursionPolicy.SupportsRecursion)

    Public Sub updateRequestLastWinAgent(pKeyGID As Guid, pWaitMS As Integer, pCallBack As Action)
        ' The wait and the callback run on the thread pool, so the caller is not blocked for
        ' pWaitMS; the callback is skipped when the result reports cancel.
        Task.Run(Sub()
                     Dim mRet = updateRequestLastWin(pKeyGID, pWaitMS)
                     If mRet.isCancel Then
                         Return
                     End If
                     pCallBack?.Invoke()
                 End Sub).ContinueWith(Sub(p)
                                           Dim mEX = p.Exception
                                       End Sub, TaskContinuationOptions.OnlyOnFaulted)
    End Sub
    ''' <summary>
    ''' 更新最近一次，如果有反复一直更新将一直不会执行。如确认时间消耗很少时，优先使用同步
    ''' </summary>
    ''' <param name="pKeyGID">通道</param>
    ''' <param name="pWaitMS">等待时间，需要大于一次接收所有操作时间</param>
    ''' <returns>是否为最后一次操作</returns>
    Public Function updateRequestLastWin(pKeyGID As Guid, pWaitMS As Integer) As OKCancelResult
        Dim mNow = DateTime.Now
        ' Clamps the wait to 10..1000 ms, so 5 becomes 10 and 3000 becomes 1000; the value serves
        ' both as the debounce sleep and as every lock wait.
        pWaitMS = Math.Min(1000, Math.Max(10, pWaitMS))
        Try
            If disposedValue Then
                Return OKCancelResult.mUnknow
            End If
            '内部操作时间很短所以不用担心join时间过长
            If _lastWinKeysRWLock.IsUpgradeableReadLockHeld Then
                Return OKCancelResult.mUnknow
            End If
            If Not _lastWinKeysRWLock.TryEnterUpgradeableReadLock(pWaitMS) Then
                Return OKCancelResult.mUnknow
            End If
            Dim mValue As Integer = 0
            Try
                If Not _lastWinKeys.ContainsKey(pKeyGID) Then
                    If Not _lastWinKeysRWLock.TryEnterWriteLock(pWaitMS) Then
                        Return OKCancelResult.mUnknow
                    End If
                    Try
                        _lastWinKeys.Add(pKeyGID, 0)
                    Finally
                        _lastWinKeysRWLock.ExitWriteLock()
                    End Try
                End If
                ' Visual Basic passes the indexed entry ByRef through a temporary and writes the
                ' incremented count back; the new count becomes this call's number.
                mValue = Threading.Interlocked.Increment(_lastWinKeys(pKeyGID))
            Finally
                _lastWinKeysRWLock.ExitUpgradeableReadLock()
            End Try
            ' Sleeps outside any lock, so later calls for the same key can raise the count in the
            ' meantime.
            Threading.Thread.Sleep(pWaitMS)
            ' Dispose may have run during the sleep, so the flag and the lock are checked again
            ' before use.
            If disposedValue OrElse _lastWinKeysRWLock Is Nothing OrElse Not _lastWinKeysRWLock.TryEnterUpgradeableReadLock(pWaitMS) Then
                Return OKCancelResult.mUnknow
            End If
            Try
                ' A call wins only if no later call changed the count; with a 100 ms wait, call A
                ' at 0 ms gets 1 and call B at 50 ms gets 2, then A wakes at 100 ms, sees 2 and
                ' cancels, and B wakes at 150 ms, sees 2 and returns OK.
                If _lastWinKeys.ContainsKey(pKeyGID) AndAlso mValue = _lastWinKeys.Item(pKeyGID) Then
                    If Not _lastWinKeysRWLock.TryEnterWriteLock(pWaitMS) Then
                        Return OKCancelResult.mUnknow
                    End If
                    Try
                        ' Removing the key lets the next burst start counting from 1 again.
                        If _lastWinKeys.ContainsKey(pKeyGID) Then
                            _lastWinKeys.Remove(pKeyGID)
                        End If
                    Finally
                        _lastWinKeysRWLock.ExitWriteLock()
                    End Try
                    Return OKCancelResult.mOK
                End If
                Return OKCancelResult.mCancel
            Finally
                _lastWinKeysRWLock.ExitUpgradeableReadLock()
            End Try
        Catch ex As Exception
            Return OKCancelResult.createExceptionCancel("UpdateFrequencyController.updateRequestLastWinASync failed", ex)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' 更新时间并且判断是否在pIntervalMS时间外,如果一直有更新会导致通道一直不执行，慎用
    ''' </summary>
    ''' <param name="pKeyGID">代码</param>
    ''' <param name="pIntervalMS">间隔</param>
    ''' <returns>返回是否在间隔外的结果</returns>
    Public Function updateRequestAndReturnTime(pKeyGID As Guid, pIntervalMS As Integer) As OKCancelResult(Of DateTime)
        Dim mNow = DateTime.Now
        Try
            '尝试清理长时间数据
            If mNow.Subtract(_clearSelfDoTime).TotalHours > _RetentionHour Then
                ' Same age sweep as in updateRequest.
                clearOld()
                _clearSelfDoTime = mNow
            End If
            ' Lock trouble here gives a later result, and the lock wait is a fixed 1000 ms rather
            ' than the interval.
            If _keysRWLock.IsUpgradeableReadLockHeld Then
                Return OKCancelResult(Of DateTime).mLater
            End If
            If Not _keysRWLock.TryEnterUpgradeableReadLock(1000) Then
                Return OKCancelResult(Of DateTime).mLater
            End If
            Try
                If Not _keys.ContainsKey(pKeyGID) Then
                    If Not _keysRWLock.TryEnterWriteLock(1000) Then
                        Return OKCancelResult(Of DateTime).mLater
                    End If
                    Try
                        _keys.Add(pKeyGID, mNow)
                        ' A new key returns the current time.
                        Return OKCancelResult(Of DateTime).createOK(mNow)
                    Finally
                        _keysRWLock.ExitWriteLock()
                    End Try
                End If
                Dim mLastTime = _keys(pKeyGID)
                ' On cancel the stored time is returned; on acceptance the previous stored time,
                ' captured before the overwrite, is returned, so a key stamped at time t and
                ' accepted again reports t, not now.
                If mNow.Subtract(mLastTime).TotalMilliseconds < pIntervalMS Then
                    Return OKCancelResult(Of DateTime).createCancel(mLastTime)
                End If
                _keys(pKeyGID) = mNow
                Return OKCancelResult(Of DateTime).createOK(mLastTime)
            Finally
                _keysRWLock.ExitUpgradeableReadLock()
            End Try
        Catch ex As Exception
            Return OKCancelResult(Of DateTime).createExceptionCancel("UpdateFrequencyController.mGlobal.updateRequest failed", ex)
        End Try
    End Function
    ''' <summary>
    ''' 手工清除大于保留时间的数组
    ''' </summary>
    ''' <returns>清除结果</returns>
    Private Function clearOld() As SuccessFailResult
        ' Returns mDoNothing without sweeping when the lock stays busy for 1 second; the caller
        ' still resets its sweep time.
        If Not _keysRWLock.TryEnterUpgradeableReadLock(1000) Then
            Return SuccessFailResult.mDoNothing
        End If
        Try
            Try
                Dim mTime = DateTime.Now
                Dim mNeedRemoveList As List(Of Guid) = New List(Of Guid)
                ' Keys are collected first because removing from a dictionary during enumeration
                ' throws; under a 24-hour retention an entry stamped 25 hours ago is removed,
                ' while one exactly 24 hours old is kept.
                For Each mKV In _keys
                    Dim mRTSpan = mTime.Subtract(mKV.Value)
                    If mRTSpan.TotalHours > _RetentionHour Then
                        mNeedRemoveList.Add(mKV.Key)
                    End If
                Next
                If mNeedRemoveList.Count > 0 Then
                    If Not _keysRWLock.TryEnterWriteLock(1000) Then
                        Return SuccessFailResult.mDoNothing
                    End If
                    Try
                        For Each mGuid In mNeedRemoveList
                            _keys.Remove(mGuid)
                        Next
                    Finally
                        _keysRWLock.ExitWriteLock()
                    End Try
                End If
            Finally
                _keysRWLock.ExitUpgradeableReadLock()
            End Try
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail(ex)
        End Try
    End Function

#Region "流控 IDisposable Support"
    ''' <summary>
    ''' Set last in Dispose; updateRequestLastWin reads it to stop calls already in progress.
    ''' </summary>
    Private disposedValue As Boolean ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                ' Each dictionary is cleared only if its write lock comes free within 500 ms, but
                ' both locks are disposed and every field is set to Nothing regardless.
                If _keysRWLock.TryEnterWriteLock(500) Then
                    Try
                        _keys.Clear()
                    Finally
                        _keysRWLock.ExitWriteLock()
                    End Try
                End If
                _keysRWLock.Dispose()
                '内部操作时间很短所以不用担心join时间过长
                If _lastWinKeysRWLock.TryEnterWriteLock(500) Then
                    Try
                        _lastWinKeys.Clear()
                    Finally
                        _lastWinKeysRWLock.ExitWriteLock()
                    End Try
                End If
                _lastWinKeysRWLock.Dispose()
            End If

            ' After this, the update methods meet Nothing and end in their exception or unknown
            ' results.
            _keys = Nothing
            _keysRWLock = Nothing
            _lastWinKeys = Nothing
            _lastWinKeysRWLock = Nothing

            disposedValue = True
        End If
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。将清理代码放入以上 Dispose(disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class

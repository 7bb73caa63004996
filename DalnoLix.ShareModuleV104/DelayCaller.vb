' Keeps one-shot and periodic System.Threading timers keyed by a config record holding a
' caller-supplied Guid, so callers can cancel them by that Guid. addDelayCaller starts each timer
' at once and then stores it under the shared lock, and removeDelayCaller disposes the first
' match. The start method launches a sweeper that runs every minute and disposes one-shot timers
' whose due time passed more than 30 seconds earlier. Dispose stops the sweeper, disposes every
' stored timer and drops the dictionary.
Imports System.Threading
Imports Lorvinix.ShareModuleV201
Public Class DelayCaller
    Implements IDisposable
    ''' <summary>
    ''' Keys are fresh config objects compared by reference, so several entries may share a Guid;
    ''' removal picks the first one found.
    ''' </summary>
    Private _DelayCallTimerList As New Dictionary(Of DelayTimerConfig, Timer)
    Private _clearTimer As Timer
    Private ReadOnly _syncRoot As New Object
    Private myKeyGID As Guid = New Guid("{09F13D26-12B8-4B5C-ADCE-F815E7F889CF}")

    Public Function start() As SuccessFailResult
        ' First sweep runs 60 s after start, then every 60 s; state is Nothing, so sweeps take the
        ' expiry path.
        _clearTimer = New Timer(AddressOf clearTimerList, Nothing, 60000, 60000)
        Return SuccessFailResult.mSuccessResult
    End Function

    Public Function addDelayCaller(pKeyGID As Guid, pCallBack As TimerCallback, pState As Object, pDelayMS As Integer, Optional pPeriodMS As Integer = -1) As SuccessFailResult
        ' The timer starts counting here, before it is registered; a period of -1
        ' (Timeout.Infinite) makes it fire once.
        Dim xCallBack As New Timer(pCallBack, pState, pDelayMS, pPeriodMS)
        Dim xDelayTimerConfig = New DelayTimerConfig With {.mKeyGID = pKeyGID, .mCreateTime = Date.Now, .mDelayMS = pDelayMS, .mPeriodMS = pPeriodMS}
        SyncLock _syncRoot
            _DelayCallTimerList.Add(xDelayTimerConfig, xCallBack)
        End SyncLock
        Return SuccessFailResult.mSuccessResult
    End Function

    Public Function removeDelayCaller(pKeyGID As Guid) As SuccessFailResult
        SyncLock _syncRoot
            Dim xRemoveItem = _DelayCallTimerList.Keys.FirstOrDefault(Function(p) p.mKeyGID = pKeyGID)
            If xRemoveItem IsNot Nothing Then
                _DelayCallTimerList(xRemoveItem).Dispose()
                _DelayCallTimerList.Remove(xRemoveItem)
                Return SuccessFailResult.mSuccessResult
            End If
        End SyncLock
        Return SuccessFailResult.mDoNothingResult
    End Function

    Private Sub clearTimerList(pState As Object)
        SyncLock _syncRoot
        ' Covers sweeps that run after Dispose has set the dictionary to Nothing.
        If _DelayCallTimerList Is Nothing Then Return
        Dim xRemoveDate As DateTime = Date.Now.AddSeconds(-30)
        ' A snapshot of the keys lets entries be removed inside the loop.
        Dim xTimerList = _DelayCallTimerList.Keys.ToList
        ' Only Dispose passes a non-Nothing state, meaning every timer is disposed.
        If pState IsNot Nothing Then
            For Each xItem In _DelayCallTimerList.Values
                xItem.Dispose()
            Next
            _DelayCallTimerList.Clear()
        Else

            For Each xConfigItem In xTimerList
                If xConfigItem.mPeriodMS = -1 Then
                    ' A timer created at T with a 5000 ms delay is due at T+5 s and goes on the
                    ' first sweep after T+35 s; periodic timers are never swept.
                    If xConfigItem.mCreateTime.AddMilliseconds(xConfigItem.mDelayMS) < xRemoveDate Then
                        _DelayCallTimerList(xConfigItem).Dispose()
                        _DelayCallTimerList.Remove(xConfigItem)
                    End If
                End If
            Next
        End If
        End SyncLock

    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean ' 偵測多餘的呼叫

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If _clearTimer IsNot Nothing Then
                    _clearTimer.Dispose()
                End If
                ' Passing True makes the sweep dispose all timers, not just expired ones.
                clearTimerList(True)
            End If

            _clearTimer = Nothing
            SyncLock _syncRoot
                _DelayCallTimerList = Nothing
            End SyncLock
        End If
        Me.disposedValue = True
    End Sub

    ' 由 Visual Basic 新增以正確實作可處置的模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 請勿變更這個程式碼。請將清除程式碼放入上方的 Dispose(disposing As Boolean) 中。
        Dispose(True)
    End Sub
#End Region

End Class

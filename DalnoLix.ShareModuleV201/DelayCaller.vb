' Keeps a registry of System.Threading.Timer objects. Each timer runs a caller-supplied callback
' after a delay, and optionally repeats, and is tagged with a caller GUID so it can be cancelled
' later. addDelayCaller starts the timer at once and records it under a DelayTimerConfig key.
' removeDelayCaller disposes and drops a matching entry. start must be called for the
' once-a-minute sweep that disposes one-shot timers well past their due time; without it those
' entries stay until removal or disposal. Every shown access to the dictionary goes through
' _listLock.
Imports System.Threading
Imports Lorvinix.ShareModuleV200
Public Class DelayCaller
    Implements IDisposable
    '        管理延迟调用和定时调用
    '       
    Private _DelayCallTimerList As Dictionary(Of DelayTimerConfig, Threading.Timer) = New Dictionary(Of DelayTimerConfig, Threading.Timer)
    Private _clearTimer As Threading.Timer
    Private ReadOnly _listLock As New Object
    Private myKeyGID As New Guid("{09F13D26-12B8-4B5C-ADCE-F815E7F889CF}")

    Public Function start() As SuccessFailResult
        ' The first sweep runs 60 seconds after start, then every 60 seconds. Its state is
        ' Nothing, so the sweep takes the age-based path.
        _clearTimer = New Threading.Timer(AddressOf clearTimerList, Nothing, TimeSpan.FromSeconds(60), TimeSpan.FromSeconds(60))
        Return SuccessFailResult.mSuccessResult
    End Function

    Public Function addDelayCaller(ByVal pKeyGID As Guid, ByVal pCallBack As TimerCallback, ByVal pState As Object, ByVal pDelayMS As Integer, ByVal Optional pPeriodMS As Integer = -1) As SuccessFailResult
        ' The timer is running before it is recorded. The default period of -1 makes it fire once.
        Dim mTimer = New Threading.Timer(pCallBack, pState, pDelayMS, pPeriodMS)
        Dim mConfig = New DelayTimerConfig With {.mKeyGID = pKeyGID, .mCreateTime = DateTime.Now, .mDelayMS = pDelayMS, .mPeriodMS = pPeriodMS}
        SyncLock _listLock
            _DelayCallTimerList.Add(mConfig, mTimer)
        End SyncLock
        Return SuccessFailResult.mSuccessResult
    End Function

    Public Function removeDelayCaller(ByVal pKeyGID As Guid) As SuccessFailResult
        SyncLock _listLock
        ' With duplicate GUIDs only the first entry the enumeration yields is removed; a later
        ' call removes the next one.
        Dim mConfig = (From S In _DelayCallTimerList.Keys Where S.mKeyGID = pKeyGID).FirstOrDefault
        If mConfig IsNot Nothing Then
            _DelayCallTimerList(mConfig).Dispose()
            _DelayCallTimerList.Remove(mConfig)
            Return SuccessFailResult.mSuccessResult
        Else
            Return SuccessFailResult.mDoNothingResult
        End If
        End SyncLock
    End Function

    Private Sub clearTimerList(ByVal pState As Object)
        SyncLock _listLock
        If _DelayCallTimerList Is Nothing Then Return
        Dim mNow = DateTime.Now
        Dim mBefore10Second = mNow.AddSeconds(-30)
        Dim mConfigList = _DelayCallTimerList.Keys.ToList
        ' A non-Nothing state, as passed by Dispose, disposes every timer regardless of age or
        ' period.
        If pState IsNot Nothing Then
            For Each mt In _DelayCallTimerList.Values
                mt.Dispose()
            Next
            _DelayCallTimerList.Clear()
            Return
        End If

        For Each mConfig In mConfigList
            ' Only entries with period -1 are swept, so periodic timers and those with any other
            ' period stay until removed. Example: delay 5000 ms, created at t=0, is due at t=5 s
            ' and becomes eligible once now minus 30 s passes that, that is from t=35 s.
            If mConfig.mPeriodMS = -1 AndAlso (mConfig.mCreateTime.AddMilliseconds(mConfig.mDelayMS) < mBefore10Second) Then
                _DelayCallTimerList(mConfig).Dispose()
                _DelayCallTimerList.Remove(mConfig)
            End If
        Next
        End SyncLock
    End Sub


#Region "IDisposable Support"
    Private disposedValue As Boolean ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If _clearTimer IsNot Nothing Then
                    _clearTimer.Dispose()
                End If
                ' Passing True takes the dispose-all branch before the dictionary is set to
                ' Nothing, which makes any later sweep return early.
                clearTimerList(True)
            End If
            _clearTimer = Nothing
            SyncLock _listLock
                _DelayCallTimerList = Nothing
            End SyncLock
        End If
        Me.disposedValue = True
    End Sub

    ' 添加此代码是为了正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。请将清理代码放入上面的 Dispose(disposing As Boolean) 中。
        Dispose(True)
    End Sub
#End Region

End Class

Public Class DelayTimerConfig
    Public mKeyGID As Guid
    Public mCreateTime As DateTime
    Public mDelayMS As Integer
    Public mPeriodMS As Integer
End Class

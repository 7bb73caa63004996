' Keeps a table of System.Threading.Timer instances, each described by a DelayTimerConfig holding
' its key GUID, creation time, delay and period. Periodic ("keep") timers replace any timer
' already under the same key. One-shot timers are either added fresh or, when their key already
' exists, postpone the existing timer. Every access to the table takes the _Lock monitor with a
' timeout, and nested calls rely on the monitor being reentrant. start must be called to begin a
' sweep every minute that drops past-due one-shot timers, and Dispose disposes every remaining
' timer.
Imports Lorvinix.ShareModule

Public Class DelayCaller
    Implements IDisposable


    ''' <summary>
    ''' Keys are DelayTimerConfig objects compared by reference, so a lookup by GUID is a linear
    ''' scan over Keys, and several entries may share one GUID.
    ''' </summary>
    Private _DelayCallTimerList As New Dictionary(Of DelayTimerConfig, System.Threading.Timer)
    ''' <summary>
    ''' Guards every read and write of the table; nested calls such as removeDelayCaller inside
    ''' addKeepDelayCallerInner take it again on the same thread.
    ''' </summary>
    Private _Lock = New Object

    Private _clearTimer As System.Threading.Timer

#Region "Interface start"
    ''' <summary>To start delay call timer clear loop call back</summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function start() As SuccessFailResult
        ' The first sweep runs 60 s after start and then every 60 s; the Nothing state selects the
        ' regular sweep rather than the final one.
        _clearTimer = New System.Threading.Timer(AddressOf clearTimerList, Nothing, 60000, 60000)
        Return SuccessFailResult.mSuccessResult
    End Function
#End Region

#Region "Interface Keep caller add"
    Private myKeyGID As New System.Guid("{09F13D26-12B8-4B5C-ADCE-F815E7F889CF}")
    Public Function addKeepDelayCaller(pKeyGID As System.Guid, pCallBack As System.Threading.TimerCallback, pState As Object, pDelayMS As Integer, pPeriodMS As Integer) As SuccessFailResult
        ' An empty key is allowed only for one-shot timers (period -1); periodic entries are never
        ' removed by the sweep, only by removeDelayCaller with their key.
        If (pKeyGID = Nothing) Then
            If (pPeriodMS <> -1) Then
                Return SuccessFailResult.createFailResult(My.Resources.rCannotUseEmptyGUIDForLongTime)
            End If
        End If
        Return addKeepDelayCallerInner(pKeyGID, pCallBack, pState, pDelayMS, pPeriodMS)
    End Function

#Region "Common add keep delay caller method"
    Private Function addKeepDelayCallerInner(pKeyGID As System.Guid, pCallBack As System.Threading.TimerCallback, pState As Object, pDelayMS As Integer, pPeriodMS As Integer) As SuccessFailResult
        ' The timer is built and starts counting before the lock is tried; if the lock times out
        ' it is disposed at once and nothing is stored.
        Dim mTimerInst As New System.Threading.Timer(pCallBack, pState, pDelayMS, pPeriodMS)
        Dim mTimerConfig As New DelayTimerConfig With {
        .mKeyGID = pKeyGID, .mCreateTime = Date.Now, .mDelayMS = pDelayMS, .mPeriodMS = pPeriodMS
    }
        If System.Threading.Monitor.TryEnter(_Lock, 1000) Then
            Try
                ' An empty key skips this removal, so several empty-key entries can coexist.
                If (pKeyGID <> Nothing) Then
                    ' Disposes and drops every timer already under this key, so the new periodic
                    ' timer replaces them.
                    Call removeDelayCaller(pKeyGID)
                End If
                _DelayCallTimerList.Add(mTimerConfig, mTimerInst)
                Return SuccessFailResult.mSuccessResult
            Catch ex As Exception
                Return SuccessFailResult.createFailResultAutoConcat("Add keep delay caller inner failed", ex)
            Finally
                System.Threading.Monitor.Exit(_Lock)
            End Try
        Else
            mTimerInst.Dispose()
            Return SuccessFailResult.createFail(My.Resources.rThreadLockTimeout, "{34F9D891-1408-48E4-AC6F-0D13E846CB98}")
        End If
    End Function
#End Region

#End Region


#Region "Interface add one delay caller Start"
    Private Function addOneDelayCallerInner(pKeyGID As System.Guid, pCallBack As System.Threading.TimerCallback, pState As Object, pDelayMS As Integer) As SuccessFailResult
        If (System.Threading.Monitor.TryEnter(_Lock, 1000)) Then
            Try
                ' Built inside the lock, so a lock timeout creates no timer at all.
                Dim mTimerInst As New System.Threading.Timer(pCallBack, pState, pDelayMS, -1)
                Dim mTimerConfig As New DelayTimerConfig With {.mKeyGID = pKeyGID, .mCreateTime = CDate(Date.Now), .mDelayMS = pDelayMS, .mPeriodMS = -1}
                _DelayCallTimerList.Add(mTimerConfig, mTimerInst)
                Return SuccessFailResult.mSuccess
            Catch ex As Exception
                Return SuccessFailResult.createFailResultAutoConcat("Add one delay caller inner failed", ex)
            Finally
                System.Threading.Monitor.Exit(_Lock)
            End Try
        Else
            Return SuccessFailResult.createFail(My.Resources.rThreadLockTimeout, "{43B62A4F-9AE4-47E6-BB2B-EE73F35C8AB6}")
        End If
    End Function

    ''' <summary>Add one delay caller, return delay call timer key GID</summary>
    ''' <param name="pCallBack"></param>
    ''' <param name="pState"></param>
    ''' <param name="pDelayMS"></param>
    ''' <returns>Delay call timer key GID</returns>
    ''' <remarks></remarks>
    Public Function addOneDelayCaller(pCallBack As System.Threading.TimerCallback, pState As Object, pDelayMS As Integer) As SuccessFailResult
        ' A fresh GUID never matches an existing entry, so this always adds a new timer.
        Return addOneDelayCallerInner(System.Guid.NewGuid(), pCallBack, pState, pDelayMS)
    End Function

    ''' <summary>
    ''' A known key goes through checkAndAddOneDelayCaller, so an existing timer under it is
    ''' postponed rather than duplicated.
    ''' </summary>
    Public Function addOneDelayCaller(pKeyGID As System.Guid, pCallBack As System.Threading.TimerCallback, pState As Object, pDelayMS As Integer) As SuccessFailResult
        Return checkAndAddOneDelayCaller(pKeyGID, pCallBack, pState, pDelayMS)
    End Function

    Public Function haveDelayCaller(pKeyGID As System.Guid) As YesNoResult
        If (System.Threading.Monitor.TryEnter(_Lock, 1000)) Then
            Try
                ' Any entry with a matching GUID counts, periodic or one-shot.
                Dim result = _DelayCallTimerList.Keys.FirstOrDefault(Function(p) p.mKeyGID = pKeyGID)
                If (result IsNot Nothing) Then
                    Return YesNoResult.mYes
                Else
                    Return YesNoResult.mNo
                End If
            Catch ex As Exception
                Return YesNoResult.createUnknown(My.Resources.rFailAddDelayCaller, ex)
            Finally
                System.Threading.Monitor.Exit(_Lock)
            End Try
        Else
            Return YesNoResult.createUnknown(My.Resources.rThreadLockTimeout, "{F83A1A9C-1206-43C2-A2FB-F1A399B5B071}")
        End If
    End Function

    Public Function addOneDelayCallerWhenNotExist(pKeyGID As System.Guid, pCallBack As System.Threading.TimerCallback, pState As Object, pDelayMS As Integer) As SuccessFailResult
        Dim result = CType(haveDelayCaller(pKeyGID), YesNoResult(Of Integer))
        ' Only a false answer leads to an add; any other answer returns mDoNothing.
        If (result.isFalse()) Then
            Return addOneDelayCallerInner(pKeyGID, pCallBack, pState, pDelayMS)
        Else
            Return SuccessFailResult.mDoNothing
        End If
    End Function
    ''' <summary>
    ''' An existing key is postponed, not replaced: its callback and state stay, and the new ones
    ''' are ignored. A new timer is added while the lock is still held.
    ''' </summary>
    Public Function checkAndAddOneDelayCaller(pKeyGID As System.Guid, pCallBack As System.Threading.TimerCallback, pState As Object, pDelayMS As Integer) As SuccessFailResult
        If (System.Threading.Monitor.TryEnter(_Lock, 1000)) Then
            Try
                ' Only the first entry with this GUID is rescheduled if several share it.
                Dim mTimerConfig = _DelayCallTimerList.Keys.FirstOrDefault(Function(p) p.mKeyGID = pKeyGID)
                If (mTimerConfig IsNot Nothing) Then
                    Dim mTimer = _DelayCallTimerList.Item(mTimerConfig)
                    ' A delay of 100 ms or less leaves the existing timer untouched, yet still
                    ' returns success; for example pDelayMS 50 keeps the old schedule.
                    If (pDelayMS > 100) Then
                        mTimer.Change(pDelayMS, -1)
                        ' Resetting the creation time and delay keeps the sweep from judging the
                        ' timer past due by its old schedule; setting the period to -1 turns a
                        ' periodic entry into a one-shot one.
                        mTimerConfig.mCreateTime = Date.Now
                        mTimerConfig.mDelayMS = pDelayMS
                        mTimerConfig.mPeriodMS = -1
                    End If
                    Return SuccessFailResult.mSuccess
                End If
                ' Runs while this lock is held; the inner method takes the same monitor again.
                Return addOneDelayCallerInner(pKeyGID, pCallBack, pState, pDelayMS)
            Catch ex As Exception
                Return SuccessFailResult.createFailResultAutoConcat(My.Resources.rFailAddDelayCaller, ex)
            Finally
                System.Threading.Monitor.Exit(_Lock)
            End Try
        Else
            Return SuccessFailResult.createFail(My.Resources.rThreadLockTimeout, "{F094CB28-6420-42D3-BB19-431B081E49F1}")
        End If
    End Function
#End Region


    Public Function removeDelayCaller(pKeyGID As System.Guid) As SuccessFailResult
        If (System.Threading.Monitor.TryEnter(_Lock, 2000)) Then
            Try
                ' The matches are copied to an array because removing from the dictionary while
                ' enumerating Keys would throw.
                Dim result = _DelayCallTimerList.Keys.Where(Function(p) p.mKeyGID = pKeyGID).ToArray
                If (result IsNot Nothing AndAlso result.Length > 0) Then
                    For Each item In result
                        Dim mTimerInst = _DelayCallTimerList.Item(item)
                        If (mTimerInst IsNot Nothing) Then
                            mTimerInst.Dispose()
                        End If
                        _DelayCallTimerList.Remove(item)
                    Next
                    Return SuccessFailResult.mSuccessResult
                End If
                ' No entry under the key is not an error; it returns the do-nothing result.
                Return SuccessFailResult.mDoNothingResult
            Finally
                System.Threading.Monitor.Exit(_Lock)
            End Try
        Else
            Return SuccessFailResult.createFail(My.Resources.rThreadLockTimeout, "{98F42343-6B67-475B-90E4-1C5389900216}")
        End If
    End Function

#Region "Private method"
    Private Sub clearTimerList(pState As Object)
        ' If the lock is busy after 100 ms, a regular sweep is skipped and the next runs a minute
        ' later. The final sweep from Dispose waits for the lock.
        If (System.Threading.Monitor.TryEnter(_Lock, If(pState IsNot Nothing, System.Threading.Timeout.Infinite, 100))) Then
            Try
                If _DelayCallTimerList Is Nothing Then Exit Sub
                ' A non-Nothing state (True from Dispose) disposes and clears every timer; Exit
                ' Sub still runs the Finally that releases the lock.
                If (pState IsNot Nothing) Then
                    For Each iTimer In _DelayCallTimerList.Values
                        iTimer.Dispose()
                    Next
                    _DelayCallTimerList.Clear()
                    Exit Sub
                End If
                ' A one-shot entry is dropped only once its due time is more than 500 ms in the
                ' past.
                Dim mRemoveTime = Date.Now.AddMilliseconds(-500)
                ' The keys are copied to a list so entries can be removed inside the loop.
                Dim mTimerConfigList = _DelayCallTimerList.Keys.ToList
                For Each iTimerConfig In mTimerConfigList
                    If (_DelayCallTimerList.Item(iTimerConfig) Is Nothing) Then
                        _DelayCallTimerList.Remove(iTimerConfig)
                    Else
                        ' Periodic entries are never swept; only removeDelayCaller or disposal
                        ' removes them.
                        If (iTimerConfig.mPeriodMS = -1) Then
                            ' A zero delay is dropped on the first sweep without checking its
                            ' time.
                            If (iTimerConfig.mDelayMS = 0) Then
                                _DelayCallTimerList.Item(iTimerConfig).Dispose()
                                _DelayCallTimerList.Remove(iTimerConfig)
                            ElseIf (iTimerConfig.mCreateTime.AddMilliseconds(iTimerConfig.mDelayMS) < mRemoveTime) Then
                                _DelayCallTimerList.Item(iTimerConfig).Dispose()
                                _DelayCallTimerList.Remove(iTimerConfig)
                            End If
                        End If
                    End If
                Next
            Finally
                System.Threading.Monitor.Exit(_Lock)
            End Try
        End If
    End Sub
#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Stops the periodic sweep before the final one, which waits for the lock without
                ' a timeout.
                If _clearTimer IsNot Nothing Then
                    _clearTimer.Dispose()
                End If

                Call clearTimerList(True)
            End If

            _clearTimer = Nothing
            ' The table is set to Nothing under the lock, so a sweep that runs afterwards exits at
            ' its Nothing check.
            SyncLock _Lock
                _DelayCallTimerList = Nothing
            End SyncLock
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
    End Sub
#End Region

End Class

''' <summary>
''' Has no equality override, so the table matches it by reference; changing its fields in
''' checkAndAddOneDelayCaller does not disturb its dictionary entry.
''' </summary>
Public Class DelayTimerConfig
    Public mKeyGID As System.Guid
    Public mCreateTime As Date
    Public mDelayMS As Integer
    Public mPeriodMS As Integer
End Class

' Ticks once a second and raises five coarse events once more than 10 seconds, 30 seconds, 60
' seconds, 60 minutes or 24 hours have passed since that event last fired. init must run before
' run or start so that all five last-fired stamps hold the current time. Each event is raised on
' its own thread-pool thread, so handlers run alongside the tick and alongside each other. mHalt
' stops both ticks and raises already queued, and Dispose sets it.
Imports System.Timers
Imports System.Threading
Public Class SystemTimer
    Implements ISoldier

    ''' <summary>
    ''' Each event pairs with the stamp below it, and a tick fires the event only when the span
    ''' strictly exceeds the threshold and the event has a subscriber.
    ''' </summary>
    Event eOverTenSecond As EventHandler '10秒
    Private _tenSecondLast As Date '前一次时间
    Event eOverHalfMinute As EventHandler '30秒
    Private _halfMinuteLast As Date '前一次时间
    Event eOverMinute As EventHandler '1分钟
    Private _minuteLast As Date '前一次时间
    Event eOverHour As EventHandler '1小时
    Private _hourLast As Date '前一次时间
    Event eOverDay As EventHandler '1天
    Private _dayLast As Date '前一次时间

    Protected WithEvents _Timer As System.Timers.Timer
    Private _mHalt As Boolean
    Private _mInitOK As Boolean
    Public Function init() As Boolean Implements ISoldier.init
        Dim theNow As Date = Date.Now
        _tenSecondLast = theNow
        _halfMinuteLast = theNow
        _minuteLast = theNow
        _hourLast = theNow
        _dayLast = theNow
        ' Without this call the stamps keep the default Date value, so every subscribed event
        ' would fire on the first tick.
        mInitOK = True
    End Function
    Public Property mHalt() As Boolean Implements ISoldier.mHalt
        Get
            Return _mHalt
        End Get
        Set(ByVal value As Boolean)
            _mHalt = value
        End Set
    End Property

    Public Property mInitOK() As Boolean Implements ISoldier.mInitOK
        Get
            Return _mInitOK
        End Get
        Set(ByVal value As Boolean)
            _mInitOK = value
        End Set
    End Property

    ''' <summary>
    ''' run, as the export executor starts the timer.
    ''' </summary>
    Public Function start() As SuccessFailResult
        ' start reports success whatever run does.
        run()
        Return SuccessFailResult.mSuccess
    End Function

    Public Function run() As Boolean Implements ISoldier.run
        ' AutoReset defaults to True, so the timer keeps ticking every 1000 ms until it is
        ' stopped.
        _Timer = New System.Timers.Timer(1000)
        _Timer.Start()
    End Function
    Private _doing As Boolean = False
    ''' <summary>
    ''' The flag is checked and set under this lock, so a tick arriving while another tick's body
    ''' runs returns at once instead of waiting.
    ''' </summary>
    Private ReadOnly _doingLock As New Object
    Private Sub _Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles _Timer.Elapsed
        If mHalt = True Then Return
        SyncLock _doingLock
            If _doing Then Return
            _doing = True
        End SyncLock
        Try
            Dim nowDateTime As Date = Date.Now
            'TEN SECOND
            Dim span10Second As TimeSpan = nowDateTime.Subtract(_tenSecondLast)
            ' Example: after init at 12:00:00, the tick at 12:00:10 sees exactly 10 seconds, which
            ' is not greater than 10, so the event first fires at the 12:00:11 tick.
            If span10Second.TotalSeconds > 10 Then
                ' The stamp advances only when there is a subscriber, so a handler added later
                ' fires on the next tick.
                If eOverTenSecondEvent IsNot Nothing Then
                    ' The stamp is set when the raise is queued, not when the handler finishes, so
                    ' a slow handler can overlap its next raise.
                    _tenSecondLast = nowDateTime
                    ThreadPool.QueueUserWorkItem(AddressOf raiseTenSecond)
                End If
            End If
            'HALF MINUTE
            Dim spanHalfMinute As TimeSpan = nowDateTime.Subtract(_halfMinuteLast)
            If spanHalfMinute.TotalSeconds > 30 Then
                If eOverHalfMinuteEvent IsNot Nothing Then
                    _halfMinuteLast = nowDateTime
                    ThreadPool.QueueUserWorkItem(AddressOf raiseHalfMinute)
                End If
            End If
            'minute
            Dim spanMinute As TimeSpan = nowDateTime.Subtract(_minuteLast)
            If spanMinute.TotalSeconds > 60 Then
                If eOverMinuteEvent IsNot Nothing Then
                    _minuteLast = nowDateTime
                    ThreadPool.QueueUserWorkItem(AddressOf raiseMinute)
                End If
            End If
            'hour
            Dim spanHour As TimeSpan = nowDateTime.Subtract(_hourLast)
            ' The hour check counts minutes and the day check counts hours, but both follow the
            ' same strict greater-than rule.
            If spanHour.TotalMinutes > 60 Then
                If eOverHourEvent IsNot Nothing Then
                    _hourLast = nowDateTime
                    ThreadPool.QueueUserWorkItem(AddressOf raiseHour)
                End If
            End If
            'day
            Dim spanDay As TimeSpan = nowDateTime.Subtract(_dayLast)
            If spanDay.TotalHours > 24 Then
                If eOverDayEvent IsNot Nothing Then
                    _dayLast = nowDateTime
                    ThreadPool.QueueUserWorkItem(AddressOf raiseDay)
                End If
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("TankTimer._Timer_Elapsed", ex)
        Finally
            ' Clearing the flag in Finally means an exception in one tick cannot block later
            ' ticks.
            _doing = False
        End Try
    End Sub

    Private Sub raiseTenSecond()
        ' Checked again because the raise runs later on the thread pool, so a halt between queuing
        ' and running suppresses the event.
        If mHalt Then Return

        RaiseEvent eOverTenSecond(Me, EventArgs.Empty)
    End Sub

    Private Sub raiseHalfMinute()
        If mHalt Then Return

        RaiseEvent eOverHalfMinute(Me, EventArgs.Empty)
    End Sub
    Private Sub raiseMinute()
        If mHalt Then Return

        RaiseEvent eOverMinute(Me, EventArgs.Empty)
    End Sub
    Private Sub raiseHour()
        If mHalt Then Return

        RaiseEvent eOverHour(Me, EventArgs.Empty)
    End Sub
    Private Sub raiseDay()
        If mHalt Then Return

        RaiseEvent eOverDay(Me, EventArgs.Empty)
    End Sub

    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            ' Halting first makes a tick in progress and any queued raises return early.
            mHalt = True
            If _Timer IsNot Nothing Then
                _Timer.Stop()
            End If
            _Timer = Nothing
            ' Assigning Nothing to a Date stores its default value.
            _tenSecondLast = Nothing
            _halfMinuteLast = Nothing
            _minuteLast = Nothing
            _hourLast = Nothing
            _dayLast = Nothing
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region


End Class

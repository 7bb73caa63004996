' Keeps daily per-tank statistics current from history data on a 30-second timer, and serves the
' collected rows by product, by tank group or for all tanks. start creates the timer only when the
' module is needed, the mSNControler check passes and the system config is ready. Each tick
' rebuilds yesterday's statistics when the day changes, or today's when 30 minutes have passed.
' Setting mHalt stops the work and closes the timer, and Dispose sets it before tearing the timer
' down.
Imports System.Timers
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Public Class TankDayCollect
    Implements IDisposable


    ''' <summary>
    ''' 定时统计
    ''' </summary>
    ''' <remarks></remarks>
    Private _timer As System.Timers.Timer


    Private disposedValue As Boolean

    Public Function getProductData(ByVal pProduct As String) As List(Of TankDataValue)
        Using DB As New TankDataDayCollectDBAccess()
            Return DB.getProductData(pProduct)
        End Using
    End Function

    Public Function getGroupData(ByVal pGroupGID As Guid) As List(Of TankDataValue)
        ' Resolves the group to its tank GIDs first; a missing or empty group returns Nothing
        ' rather than an empty list, so callers must check for it.
        Dim lList As List(Of Guid) = MyHub.mModuleMain.mTankFarm.mTankGroup.getTankGIDListByGroupGID(pGroupGID)
        If lList IsNot Nothing AndAlso lList.Count > 0 Then
            Using DB As New TankDataDayCollectDBAccess()
                Return DB.getGroupData(lList)
            End Using
        End If
        Return Nothing
    End Function


    Public Function getAllTankData() As List(Of TankDataValue)
        Using DB As New TankDataDayCollectDBAccess()
            Return DB.getAllTankData()
        End Using
    End Function

    Public Function init() As SuccessFailResult
        Return SuccessFailResult.mSuccessResult
    End Function

    Public Sub StatisticsYesterday()
        Dim lYes As DateTime = Date.Now.AddDays(-1)
        Using DB As New TankDataDayCollectDBAccess()
            ' Yesterday's rows are cleared before they are recomputed, so a repeated run does not
            ' add a second set; old data is purged in the same pass.
            If DB.existCollect(lYes) Then
                DB.clearOneday(lYes)
            End If
            DB.clearOldData()
        End Using
        Using DB As New TankHistoryDataDBAccess()
            DB.statisticsTo(lYes)
        End Using
    End Sub

    ''' <summary>
    ''' 每半小时统计一次
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub StatisticsToday()
        ' Skips the work while this collector or the shared base is halted, or while the base is
        ' absent.
        If mHalt = True OrElse MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt = True Then
            Exit Sub
        End If
        Using DB As New TankDataDayCollectDBAccess()
            ' Today's partial rows are wiped on each run and rebuilt from history, so each
            ' 30-minute pass replaces the earlier one instead of adding to it.
            DB.clearOneday(Date.Now)
        End Using
        Using DB As New TankHistoryDataDBAccess()
            DB.statisticsTo(Date.Now)
        End Using
    End Sub

    ''' <summary>
    ''' 定时
    ''' </summary>
    ''' <remarks></remarks>
    Private _lastTime As DateTime

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Me.disposedValue = False Then
            ' Setting mHalt first closes the timer through its setter and makes later ticks and
            ' StatisticsToday return early.
            mHalt = True
            If disposing = True Then
                If _timer IsNot Nothing Then
                    RemoveHandler _timer.Elapsed, AddressOf Me.timerElapsed
                    _timer.Stop()
                End If
            End If
            If _timer IsNot Nothing Then
                _timer.Dispose()
            End If
            _timer = Nothing
        End If
        Me.disposedValue = True
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub


    Private _lock As Boolean = False

    Private Sub timerElapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        ' _lock stops a tick that fires while the previous one is still running from starting the
        ' statistics again; the Finally block clears it even after an error.
        If _lock = True OrElse mHalt = True Then
            Return
        End If
        Try
            _lock = True
            ' Only the day of the month is compared: with _lastTime on the 31st and now on the
            ' 1st, the values differ, so yesterday is rebuilt once and _lastTime moves to today.
            ' Otherwise, after more than 1800 s (last run 10:00, now 10:30:30), today's figures
            ' are refreshed.
            If Date.Now.Day <> _lastTime.Day Then
                Me.StatisticsYesterday()
                _lastTime = Date.Now
            ElseIf Date.Now.Subtract(_lastTime).TotalSeconds > 1800 Then
                Me.StatisticsToday()
                _lastTime = Date.Now
            End If
        Catch ex As Exception
            ' Errors are logged and _lastTime stays unchanged, so the same statistics are tried
            ' again on the next 30-second tick.
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankDayCollect.timerElapsed", "TankDayCollect.timerElapsed")
        Finally
            _lock = False
        End Try
    End Sub

    ''' <summary>
    ''' 已暂停？
    ''' </summary>
    ''' <remarks></remarks>
    Private _Halt As Boolean
    Public Property mHalt() As Boolean
        Get
            Return _Halt
        End Get
        Set(ByVal value As Boolean)
            _Halt = value
            ' Setting True closes the timer; setting False again does not reopen it, so only a new
            ' start creates another timer.
            If _Halt = True AndAlso _timer IsNot Nothing Then
                _timer.Close()
            End If
        End Set
    End Property

    ''' <summary>
    ''' 已初始化？
    ''' </summary>
    Private _mInitOK As Boolean

    Public Property mInitOK() As Boolean
        Get
            Return _mInitOK
        End Get
        Set(ByVal value As Boolean)
            _mInitOK = value
        End Set
    End Property

    ''' <summary>
    ''' 开始运行
    ''' </summary>
    ''' <remarks></remarks>
    Public Function start() As SuccessFailResult
        ' _lastTime starts at now, so the first pass for today waits 30 minutes and the first pass
        ' for yesterday waits for the date to change.
        _lastTime = Date.Now
        If MyHub.mBase.needRunModule(ExtendModuleEnum.tankMonitor) = False AndAlso MyHub.mBase.needRunModule(ExtendModuleEnum.tankMonitor) = False Then
            Return SuccessFailResult.mDoNothingResult
        End If
        If MyHub.mBase.mSNControler.lessProfessional = True Then
            Return SuccessFailResult.mDoNothingResult
        End If

        ' Without a ready system config, no timer is created, yet the result is still success.
        If MyHub.mBase.mGlobalProperty.mSystemConfigOK = True Then
            ' The 30000 ms interval ticks every 30 s, much finer than the 1800 s check, so a due
            ' run starts within about 30 s.
            Me._timer = New System.Timers.Timer(30000)
            AddHandler Me._timer.Elapsed, AddressOf Me.timerElapsed
            Me._timer.Start()
        End If
        Return SuccessFailResult.mSuccessResult
    End Function

End Class

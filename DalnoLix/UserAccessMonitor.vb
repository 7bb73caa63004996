''' <summary>
''' Watches the mouse to log out an idle user. init creates a timer whose interval is the
''' auto-logout timeout in seconds, and run records the cursor and starts the timer only when
''' auto-logout is enabled, so init must come first. On each tick, the cursor is compared with its
''' last position: movement resets the still-tick counter, the 50th still tick raises a warning, and
''' the 61st logs the user out. close, Dispose and the tick handler share one lock, and _Halt makes
''' the handler do nothing.
''' </summary>
Public Class UserAccessMonitor

    Implements ISoldier

    Private WithEvents _Timer As System.Timers.Timer
#Region "私有字段"

    ''' <summary>
    ''' 计数器
    ''' </summary>
    ''' <remarks></remarks>
    Private _Count As Integer

    ''' <summary>
    ''' 上一次鼠标的位置
    ''' </summary>
    ''' <remarks></remarks>
    Private _PrevPosition As System.Drawing.Point

    Private _LockTimer As Object = New Object

    Private disposedValue As Boolean = False

    Private _Halt As Boolean = False
#End Region

    ''' <summary>
    ''' 初始化监视线程定时器
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function init() As Boolean Implements ISoldier.init
        Me._Halt = False
        ' A timeout of 5 gives 5000 ms ticks, so the warning comes at 250 s and logout at 305 s;
        ' an interval of zero or less makes the Timer constructor throw.
        Me._Timer = New Timers.Timer(MyHub.mBase.mGlobalProperty.mAutoLogoutTimeout * 1000)
    End Function

    Public Function run() As Boolean Implements ISoldier.run
        Me._PrevPosition = Cursor.Position
        If MyHub.mBase.mGlobalProperty.mAutoLogout Then
            _Timer.Start()
        End If
    End Function

    Public Sub close()
        SyncLock _LockTimer
            If Me._Timer IsNot Nothing Then
                _Timer.Stop()
                _Timer = Nothing
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' 处理具体的超时用户的动作，自动注销
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles _Timer.Elapsed

        If _Halt Then
            Return
        End If
        If _Timer Is Nothing Then
            Return
        End If
        Dim lPoint As System.Drawing.Point
        SyncLock (_LockTimer)
            ' System.Timers.Timer raises Elapsed on a pool thread, so the cursor read and counter
            ' update are kept under the lock.
            lPoint = Cursor.Position
            ' 鼠标移动的连续性
            If Math.Abs(lPoint.X - _PrevPosition.X) > 1 OrElse Math.Abs(lPoint.Y - _PrevPosition.Y) > 1 Then
                Me._PrevPosition = lPoint
                Me._Count = 0
                Return
            End If

            Me._Count += 1

            ' Exact equality means the warning is raised once, and ticks 51 to 60 do nothing.
            If _Count = 50 Then ' 弹出警告
                MyHub.mBase.mGlobalEvent.raiseGlobalMessageEvent(EnumGlobalMessageShowType.taskPop, "由于长时间不操作，当前用户将自动注销。", EnumMessageStatus.common)
                ' 超时自动注销
            ElseIf Me._Count > 60 Then
                Me._Count = 0
                MyHub.mBase.user.Logout(False)
            End If
        End SyncLock

    End Sub

#Region "Dispose"
    ''' <summary>
    ''' 释放所有资源
    ''' </summary>
    ''' <param name="disposing"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            ' 将 _Halt 置位，处理器中不再做任何事情
            Me._Halt = True
            ' close already stops and clears the timer under the lock, so the following stop is
            ' reached only if the timer is still set.
            Me.close()
            If Me._Timer IsNot Nothing Then
                Me._Timer.Stop()
            End If
            Me._Timer = Nothing
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#Region "属性"
    Public Property mHalt() As Boolean Implements ISoldier.mHalt
        Get
            Return Me._Halt
        End Get
        Set(ByVal value As Boolean)
            ' Halting lets a tick return early without stopping the timer, and the counter is
            ' kept.
            Me._Halt = value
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
    Private _mInitOK As Boolean
#End Region


End Class

' Builds one TankTaskAutoMonitor for each regular tank in the tank farm and drives them as a
' group. init must run before run, because run walks the monitor list that init builds. When the
' task-manager option is off, init and run both return a cancel result and do nothing. canClose
' asks each monitor in turn and stops at the first one that refuses. Dispose sets the halt flag
' first, then disposes and drops every monitor.
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.ShareModuleV200.ILifecycle
Imports DalnoLix.ShareModuleV201

''' <summary>
''' 管理每罐的自动监控
''' </summary>
Public Class TankTaskAutoManager
    Implements IDisposable

    ''' <summary>
    ''' 每个实体罐的监控
    ''' </summary>
    ''' <remarks></remarks>
    Private _TankMonitors As List(Of TankTaskAutoMonitor)
    ''' <summary>
    ''' Resetting disposedValue lets a manager that was disposed earlier be initialised again, so a
    ''' later Dispose will clean up the new monitors.
    ''' </summary>
    Public Function init() As HandleResult
        If MyHub.mModuleMain.mProperty.mUseTaskManager = False Then
            Return HandleResult.mCancelResult
        End If

        disposedValue = False

        _TankMonitors = New List(Of TankTaskAutoMonitor)


        '初始化罐监控模块,每个罐创建一个监控单元
        Dim mMonitor As TankTaskAutoMonitor
        Dim mTanks = MyHub.mModuleMain.mTankFarm.getTankObjectDict(False)  '=所有常规罐(不含合仓)

        For Each mTank In mTanks.Values
            ' The monitor's constructor already subscribes to its tank's events, so automatic task
            ' handling starts when it is created, even before init runs.
            mMonitor = New TankTaskAutoMonitor(mTank)
            mMonitor.init()
            _TankMonitors.Add(mMonitor)
        Next

        mInitOK = True
        Return HandleResult.mOKResult
    End Function

    Public Function canClose() As OKCancelResult
        ' A list that was never built (init cancelled) or is empty counts as ready to close.
        If _TankMonitors Is Nothing OrElse _TankMonitors.Count = 0 Then
            Return OKCancelResult.mOKResult
        End If

        For Each mMonitor In _TankMonitors
            Dim mCC As OKCancelResult = mMonitor.canClose
            ' The first monitor whose user declines ends the loop, and later monitors are never
            ' asked.
            If mCC.mResult = EMOKCancel.resultCancel Then
                Return mCC.getSelf
            End If
        Next

        Return OKCancelResult.mOKResult
    End Function

    Public Function run() As HandleResult
        If MyHub.mModuleMain.mProperty.mUseTaskManager = False Then
            Return HandleResult.mCancelResult
        End If

        If _Halt Then Return HandleResult.mCancelResult

        For Each mMonitor In _TankMonitors
            ' Checking the halt flag before each monitor lets Dispose stop a pass partway through,
            ' before it reaches monitors that are being disposed.
            If _Halt Then Return HandleResult.mCancelResult

            mMonitor.run()
        Next

        Return HandleResult.mOKResult
    End Function

#Region " IDisposable Support "
    Private disposedValue As Boolean = False        ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            mHalt = True            's=true,然后通过对_Run的通信，保证不再访问任何属性后，再dispose内存

            ' Monitors are disposed only on an explicit Dispose, but the list reference is dropped
            ' in either case.
            If disposing Then
                If _TankMonitors IsNot Nothing Then
                    For Each mM In _TankMonitors
                        mM.Dispose()
                    Next

                    _TankMonitors.Clear()
                End If
            End If

            _TankMonitors = Nothing
        End If
        ' Set outside the check, so a second Dispose call does nothing.
        Me.disposedValue = True
    End Sub

    ' Visual Basic 添加此代码是为了正确实现可释放模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 不要更改此代码。请将清理代码放入上面的 Dispose(ByVal disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

#Region " 接口ILifeCycle.ISoldier 实现 "
    Private _Halt As Boolean

    Property mHalt As Boolean
        Get
            Return _Halt
        End Get
        Set(value As Boolean)
            _Halt = value
        End Set
    End Property

    Property mInitOK As Boolean

#End Region

End Class

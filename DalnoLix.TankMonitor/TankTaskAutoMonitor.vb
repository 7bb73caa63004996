' Opens and closes automatic tank tasks for a single tank as its work state changes. The
' constructor subscribes to the tank's events and to the task module's task-changed event, and
' Dispose removes those handlers. A change away from the still state ends any active task for the
' tank, takes a start snapshot and registers a new automatic task. A change from any other state
' closes the task this monitor opened. _TaskGID holds the open task's id: the task-changed event
' clears it, and canClose checks it before prompting.
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.ShareModuleV200.ILifecycle
Imports DalnoLix.ShareModuleV201

Imports DalnoLix.Entity

Imports Lorvinix.DBProxy.DBArmor
''' <summary>
''' 监控罐的相关,罐的实时隐返油、管道状态、罐内数值等
''' </summary>
Public Class TankTaskAutoMonitor
    Implements IDisposable

    Private WithEvents _Tank As TankBase
    ''' <summary>
    ''' Guid.Empty means this monitor has no automatic task open.
    ''' </summary>
    Private _TaskGID As Guid
    ''' <summary>
    ''' Owned by this monitor: it is disposed before each replacement and again on Dispose.
    ''' </summary>
    Private _beginSnapeRow As TankSnapeData    '作业开始前一刻的罐快照
    Private _beginRunState As DalnoLix.ShareModule.EnumTankWorkState   '作业开始时,罐的工作状态

    Private _currentTaskStatus As DalnoLix.ShareModule.EnumTankWorkState = DalnoLix.ShareModule.EnumTankWorkState.still  '正在作业的状态
    ''' <summary>
    ''' Serialises run-state handling so two state changes cannot open or close tasks at the same
    ''' time.
    ''' </summary>
    Private _lockStatus As New Object

    ''' <summary>
    ''' The handlers stay attached until Dispose removes them, so a monitor that is never disposed
    ''' keeps reacting to tank and task events.
    ''' </summary>
    Public Sub New(pTank As TankBase)
        _Tank = pTank

        AddHandler _Tank.eFlowChanged, AddressOf _Tank_eChanged
        AddHandler _Tank.eRunStateChanged, AddressOf _TankRunStateChanged

        AddHandler MyHub.mModuleMain.mTankTask.eTaskChanged, AddressOf tankTaskChanged
    End Sub

    Public Function canClose() As OKCancelResult
        ' Prompts only while a task is open; answering No cancels the close.
        If _TaskGID <> Guid.Empty Then
            '正在作业中
            If MsgBox("罐" + _Tank.mTankName + "正在作业,是否确定要退出?" + vbCrLf + "退出以后,需要手动完成已开始的作业", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                Return OKCancelResult.mCancelResult
            End If
        End If

        Return OKCancelResult.mOKResult
    End Function


#Region " 开始新的作业、完成作业、修改作业(此时还不清楚完成时间,所以不含时间参数) "
    Private Sub _Tank_eChanged(sender As Object, e As EventArgs)
        If _Tank.mRealFlow Is Nothing Then
            Return
        End If

        If _Tank.mRealFlow.hasFlow Then
        End If
    End Sub
#End Region

#Region " 工作状态和罐快照的联合判断 "
    Private Sub _TankRunStateChanged(sender As Object, e As TankWorkStateChangedEventArgs)
        ' With automatic task creation turned off for this tank, state changes never open or close
        ' a task.
        If _Tank.mConfig.mAutoCreateTask = False Then Return

        SyncLock _lockStatus
            Select Case e.mBeforeState
                Case DalnoLix.ShareModule.EnumTankWorkState.still
                    If e.mAfterState <> DalnoLix.ShareModule.EnumTankWorkState.still Then
                        '罐由无到有,创建新作业,获取起始快照
                        If MyHub.mModuleMain.mTankTask.haveActiveTask(_Tank.mGID) = True Then
                            '存在未完成的作业,首先完成之前的作业
                            MyHub.mModuleMain.mTankTask.endTaskByTankGID(_Tank.mGID, True)
                        End If

                        If _beginSnapeRow IsNot Nothing Then _beginSnapeRow.Dispose()
                        ' The snapshot is taken before addAutoTask because it is passed in as the
                        ' task's starting record.
                        _beginSnapeRow = _Tank.getSnapeBeforeRun '作业开始
                        _TaskGID = MyHub.mModuleMain.mTankTask.addAutoTask(_Tank, _beginSnapeRow) '写入任务数据

                        Return
                    End If
                Case DalnoLix.ShareModule.EnumTankWorkState.still, DalnoLix.ShareModule.EnumTankWorkState.still
                    If e.mAfterState <> e.mBeforeState Then
                        '.停泵->故障,表示损坏,标记前一条作业,已完成
                        '.故障->停泵,继续作业,无解

                        '.关闭之前的作业.标记为已完成
                        If _TaskGID <> Guid.Empty Then
                            '.作业ID为null，则跟数据库作业表无关，不需要改作业表(生成台账即可)
                            MyHub.mModuleMain.mTankTask.endTaskByGID(_TaskGID, True)
                            _TaskGID = Guid.Empty
                        End If

                        If e.mAfterState <> DalnoLix.ShareModule.EnumTankWorkState.still Then
                            '重新生成作业
                            If _beginSnapeRow IsNot Nothing Then _beginSnapeRow.Dispose()
                            _beginSnapeRow = _Tank.getSnapeBeforeRun
                            _TaskGID = MyHub.mModuleMain.mTankTask.addAutoTask(_Tank, _beginSnapeRow) '写入任务数据

                            Return
                        End If
                    End If
                ' Any earlier state other than still, such as running changing to still, closes
                ' the open task; when no task is open, nothing happens.
                Case Else
                    '.进行中->无载荷,表示完工,标记前一条作业,已完成

                    '.关闭之前的作业.标记为已完成
                    If _TaskGID <> Guid.Empty Then
                        MyHub.mModuleMain.mTankTask.endTaskByGID(_TaskGID, True)
                        _TaskGID = Guid.Empty
                    End If
            End Select
        End SyncLock
    End Sub
#End Region

    Public Function init() As HandleResult
        mInitOK = True

        Return HandleResult.mOKResult
    End Function

    Public Function run() As HandleResult
        Return HandleResult.mOKResult
    End Function


#Region " 事件-任务的改变 "
    ''' <summary>
    ''' Clears the id when this monitor's task is finished, deprecated or deleted elsewhere, so
    ''' canClose stops prompting and a later state change does not end it a second time.
    ''' </summary>
    Private Sub tankTaskChanged(sender As TM_Data_TankTask)
        If sender Is Nothing Then Exit Sub

        '.任务关闭
        If sender.fStatus = DalnoLix.Contracts.Base.StatusEnum.Finish OrElse sender.fStatus = DalnoLix.Contracts.Base.StatusEnum.Deprecation OrElse sender.mRowState = DataRowState.Deleted Then
            ' Events for tasks that belong to other tanks or monitors fail this comparison and are
            ' ignored.
            If sender.fGID = _TaskGID Then
                '.作业关闭了,解除订阅
                _TaskGID = Guid.Empty
            End If
        End If
    End Sub
#End Region

#Region " IDisposable Support "
    Private disposedValue As Boolean = False        ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            _Halt = True            's=true,然后通过对_Run的通信，保证不再访问任何属性后，再dispose内存
            If disposing Then
                If _Tank IsNot Nothing Then
                    RemoveHandler _Tank.eFlowChanged, AddressOf _Tank_eChanged
                    RemoveHandler _Tank.eRunStateChanged, AddressOf _TankRunStateChanged
                End If

                ' Removed without a null check, because the subscription was made on the shared
                ' task module rather than on the tank.
                RemoveHandler MyHub.mModuleMain.mTankTask.eTaskChanged, AddressOf tankTaskChanged

                If _beginSnapeRow IsNot Nothing Then
                    _beginSnapeRow.Dispose()
                End If
            End If

            ' Fields are cleared even when disposing is False, but event handlers and the snapshot
            ' are released only on an explicit Dispose.
            _TaskGID = Guid.Empty
            _Tank = Nothing
            _beginSnapeRow = Nothing
        End If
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

' Keeps this facade's tank and gauge dictionaries filled from the tank monitor that MyHub
' currently holds, and lets callers look up a tank name by its id. init must run first: it checks
' that the monitor has a tank farm, hooks the farm heartbeat and the global restart event, then
' does the first bind. On a restart event the facade suspends the output modules before the
' restart, resumes them after it, and rebinds to the replacement monitor, then raises
' eRebindTankMonitorCompleted. Dispose unhooks the heartbeat and restart handlers and drops every
' reference.
Imports DalnoLix.TankMonitor
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV103
Imports DalnoLix.ShareModuleV104

Public Class TankFarmFacade
    Implements ILifecycle.IArm

    Private _globalEvent As GlobalEvent

    Private _tankMonitor As TankMonitorMain

    Public mTankList As Dictionary(Of Guid, TankBase)

    Public mGaugeList As Dictionary(Of Guid, GaugeBase)

    Public Event eRebindTankMonitorCompleted As EventHandler

    ''' <summary>
    ''' Returns an empty string for Guid.Empty or for an id that is not a key in mTankList,
    ''' otherwise that tank's name. mTankList must already have been set by a successful bind.
    ''' </summary>
    Public Function getTankNameByGID(pGID As Guid) As String
        If Guid.Empty = pGID Then
            Return String.Empty
        Else
            If Not (From p In mTankList Where p.Key = pGID).Any Then
                Return String.Empty
            Else
                Return (From p In mTankList Where p.Key = pGID).First.Value.mTankName
            End If
        End If
    End Function

#Region "生命周期"
    ''' <summary>
    ''' Returns the fail result without hooking anything when the monitor has no tank farm, after
    ''' warning the user that the farm data is not initialised.
    ''' </summary>
    Public Function init() As HandleResult Implements ILifecycle.IArm.init


        Dim tmp As TankMonitorMain = MyHub.mMain.mTankMonitor


        If tmp.mTankFarm Is Nothing Then
            MsgBox("罐区数据未初始化，请确认设置正确，再登陆系统重试。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return HandleResult.mFailResult
        End If

        _globalEvent = MyHub.mBase.mGlobalEvent

        AddHandler tmp.mTankFarm.eHeartBeat, AddressOf copyTableChanged
        ' Keeps the monitor whose tank farm got the heartbeat handler, so that Dispose unhooks
        ' from that same farm. A rebind in handleTMRestart does not change this field.
        _tankMonitor = tmp

        AddHandler _globalEvent.eRestart, AddressOf handleTMRestart
        bindTankMonitor(tmp)

        Return HandleResult.mOKResult


    End Function
#End Region

#Region "罐区获取数据处理方法"

    Private Sub TankDataChanged(sender As Object, e As TankChangedEventArgs)


    End Sub

    Private Sub GaugeDataChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Acts only on restarts of the TankMonitor or VirtualServer module, and only on the
    ''' preRestart, postRestart and restart phases. Every output module that exists is suspended
    ''' before the restart and brought back after it.
    ''' </summary>
    Private Sub handleTMRestart(sender As Object, e As GlobalEventArgs)
        If e.mExtendModule = ExtendModuleEnum.TankMonitor OrElse e.mExtendModule = ExtendModuleEnum.VirtualServer Then
            If e.mEvent = EMRestart.preRestart Then
                If Not (MyHub.mMain.mOPCServer Is Nothing) Then
                    MyHub.mMain.mOPCServer.suspend()
                End If
                If Not (MyHub.mMain.mDBExport Is Nothing) Then
                    MyHub.mMain.mDBExport.suspend()
                End If
                If Not (MyHub.mMain.mModbusExport Is Nothing) Then
                    MyHub.mMain.mModbusExport.suspend()
                End If
            ElseIf e.mEvent = EMRestart.postRestart Then
                If Not (MyHub.mMain.mOPCServer Is Nothing) Then
                    MyHub.mMain.mOPCServer.comeback()
                End If
                If Not (MyHub.mMain.mDBExport Is Nothing) Then
                    MyHub.mMain.mDBExport.comeback()
                End If

                If Not (MyHub.mMain.mModbusExport Is Nothing) Then
                    MyHub.mMain.mModbusExport.comeback()
                End If
            ElseIf e.mEvent = EMRestart.restart Then

                Dim newTankMonitor As TankMonitorMain = Nothing
                ' Only warns the user. The restart goes on even when OPC output is active.
                If (Not (MyHub.mMain.mOPCServer Is Nothing) AndAlso MyHub.mMain.mOPCServer.mInitOK) Then
                    MsgBox("输出模块启用了OPC输出，OPC输出不支持热启动,热启动后OPC输出将无效!", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                End If
                ' The TankMonitor entry wins over the VirtualServer entry. If neither key is
                ' present, nothing is rebound and no event is raised.
                If MyHub.mBase.mySystemExtend.ContainsKey(ExtendModuleEnum.TankMonitor) Then

                    newTankMonitor = CType(MyHub.mBase.mySystemExtend(ExtendModuleEnum.TankMonitor), TankMonitorMain)

                    bindTankMonitor(newTankMonitor)
                    ' Checks the event's backing delegate so the event is raised only when someone
                    ' subscribes. An exception from a subscriber is logged against the restart
                    ' sender and not passed on.
                    If Not (eRebindTankMonitorCompletedEvent Is Nothing) Then
                        Try
                            RaiseEvent eRebindTankMonitorCompleted(Me, EventArgs.Empty)
                        Catch ex As Exception
                            MyHub.mBase.mDebugLog.writerError(sender, ex)
                        End Try
                    End If
                ElseIf MyHub.mBase.mySystemExtend.ContainsKey(ExtendModuleEnum.VirtualServer) Then
                    newTankMonitor = CType(MyHub.mBase.mySystemExtend(ExtendModuleEnum.VirtualServer), TankMonitorMain)

                    bindTankMonitor(newTankMonitor)
                    If Not (eRebindTankMonitorCompletedEvent Is Nothing) Then
                        Try
                            RaiseEvent eRebindTankMonitorCompleted(Me, EventArgs.Empty)
                        Catch ex As Exception
                            MyHub.mBase.mDebugLog.writerError(sender, ex)
                        End Try
                    End If
                End If
            End If
        End If
    End Sub
#End Region

#Region "处理数据"
    Private Sub copyTableChanged(sender As Object, e As TankFarmHeartBeatEventArgs)
    End Sub

    ''' <summary>
    ''' Suspends mMain while the lists are swapped. Each exit path, whether the halt return, the
    ''' normal end or the catch, calls comeback so that mMain never stays suspended.
    ''' </summary>
    Private Sub bindTankMonitor(pTankMonitor As TankMonitorMain)
        Try
            MyHub.mMain.suspend()

            ' If the new farm is halted, the current lists and their handlers are kept unchanged.
            If pTankMonitor.mTankFarm.mHalt = True Then
                MyHub.mMain.comeback()
                Return
            End If
            If Not (mTankList Is Nothing) AndAlso mTankList.Count > 0 Then
                mTankList.Clear()
            End If
            ' Replaces the dictionary with the farm's own dictionary, then hooks each tank's
            ' receive event.
            mTankList = pTankMonitor.mTankFarm.getTankDict(False)

            For Each t As TankBase In mTankList.Values
                AddHandler t.eReceiveData, AddressOf Me.TankDataChanged
            Next
            If Not (mGaugeList Is Nothing) AndAlso mGaugeList.Count > 0 Then
                mGaugeList.Clear()
            End If
            mGaugeList = pTankMonitor.mTankFarm.getGaugeDict
            For Each g As GaugeBase In mGaugeList.Values
                AddHandler g.eReceiveEnd, AddressOf Me.GaugeDataChanged
            Next
            MyHub.mMain.comeback()
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex)
            MyHub.mMain.comeback()
            Return
        End Try
    End Sub
#End Region
#Region "IDispose"
    Private disposedValue As Boolean

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Sub Dispose(ByVal disposing As Boolean)

        ' disposedValue turns repeat calls into no-ops. Handlers are removed and lists cleared
        ' only when disposing is True, but the fields are set to Nothing in both cases.
        If Not Me.disposedValue Then
            If disposing Then

                If Not (_tankMonitor Is Nothing) AndAlso Not (_tankMonitor.mTankFarm Is Nothing) Then
                    RemoveHandler _tankMonitor.mTankFarm.eHeartBeat, AddressOf copyTableChanged
                End If

                If Not (mTankList Is Nothing) Then
                    mTankList.Clear()
                End If

                If Not (mGaugeList Is Nothing) Then
                    mGaugeList.Clear()
                End If

                If Not (_globalEvent Is Nothing) Then

                    RemoveHandler _globalEvent.eRestart, AddressOf handleTMRestart

                End If

            End If

            mTankList = Nothing
            mGaugeList = Nothing
            _globalEvent = Nothing
            _tankMonitor = Nothing

        End If
        Me.disposedValue = True

    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region
#End Region

    Public mManager As TankMonitorFacadeMain
    ''' <summary>
    ''' Only stores the manager. Data is not bound until init is called.
    ''' </summary>
    Public Sub New(pManager As TankMonitorFacadeMain)
        mManager = pManager
    End Sub


End Class

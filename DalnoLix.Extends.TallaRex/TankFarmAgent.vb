' Reads the tanks of the running tank monitor module and exports their current data to the remote
' service as JSON, either as a real-time snapshot or as daily figures. init binds the agent to the
' tank monitor that PluginMain selected, which fills mTankList. PluginMain then calls the two
' export methods from its timer and daily-balance handlers. Each export turns every tank's mData
' into one row, serializes the rows, sends them through a newly built service client at the
' configured address, and converts the reply's success and message fields into a HandleResult.
' When the tank monitor restarts, the agent rebinds to whichever tank monitor module is registered
' and raises eRebindTankMonitorCompleted.
Imports DalnoLix.Base
Imports DalnoLix.TankMonitor
Imports Lorvinix.ShareModel
Imports System.ServiceModel
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json

Public Class TankFarmAgent
    Implements IArm

    Public Event eRebindTankMonitorCompleted As EventHandler
    ''' <summary>
    ''' Keyed by Guid. It is replaced on each bind and set to Nothing on dispose, and both exports
    ''' read it.
    ''' </summary>
    Public mTankList As Dictionary(Of Guid, TankBase)

    ''' <summary>
    ''' Suspends PluginMain during the swap so that neither export reads mTankList mid-replacement.
    ''' comeback is called on every exit path, including the early return for a halted farm and the
    ''' catch. A halted tank farm leaves the previous list in place.
    ''' </summary>
    Private Sub bindTankMonitor(pTankMonitor As TankMonitorMain)
        Try
            MyHub.mMain.suspend()
            If pTankMonitor.mTankFarm.mHalt() Then
                MyHub.mMain.comeback()
                Exit Sub
            End If
            If mTankList IsNot Nothing AndAlso mTankList.Count > 0 Then
                mTankList.Clear()
            End If
            mTankList = pTankMonitor.mTankFarm.getTankObjectDict(False)
            For Each lTank In mTankList.Values
                AddHandler lTank.eReceiveData, AddressOf TankDataChanged
            Next
            MyHub.mMain.comeback()
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex)
            If MyHub.mMain IsNot Nothing Then MyHub.mMain.comeback()
        End Try
    End Sub

    ''' <summary>
    ''' When the tank farm is not initialised, shows a message box and returns False without
    ''' subscribing to restarts. Otherwise it subscribes and then binds.
    ''' </summary>
    Public Function init() As Boolean Implements IArm.init
        Dim lTank = MyHub.mMain.mTankMonitor
        If If(lTank.mTankFarm Is Nothing, True, False) Then
            MsgBox("罐区数据未初始化，请确认设置正确，再登陆系统重试。", , MyHub.mBase.appTitle)
            Return False
        End If
        If MyHub.mBase.mGlobalEvent IsNot Nothing Then
            AddHandler MyHub.mBase.mGlobalEvent.eRestart, AddressOf handleTMRestart
        End If
        bindTankMonitor(lTank)
        Return True
    End Function

    Public Function exportRealData() As HandleResult(Of String)
        Dim lResult As New HandleResult(Of String)(EMHandleResult.handleFail)
        If MyHub.mMain.mTankMonitor Is Nothing OrElse MyHub.mMain.mTankMonitor.mTankFarm Is Nothing Then
            lResult.mValue = "罐区数据未初始化，请确认设置正确，再登陆系统重试"
            Return lResult
        End If
        ' Relies on a successful init having filled mTankList.
        If mTankList.Count <= 0 Then
            lResult.mValue = "无罐表信息，需要确认是否已组建罐配置信息"
            Return lResult
        End If
        ' Builds one row per tank from that tank's current mData; row order follows the
        ' dictionary's enumeration order.
        Dim lDataSend As New List(Of Data_insertOilBaseRealStock)
        For Each lTank In mTankList.Values
            Dim lData As New Data_insertOilBaseRealStock(lTank.mData)
            lDataSend.Add(lData)
        Next
        Dim lSend As New DataRealArgs(lDataSend)
        Dim lStr = JsonConvert.SerializeObject(lSend)
        ' A new client is created for each call. The configured address is replaced with
        ' mRealExportURL, so the two exports can target different addresses.
        Dim lSource = New SyvotorLiquidLevelService.centerservicebeanDelegateClient()
        Dim lAddress = New EndpointAddress(MyHub.mMain.mProperty.mRealExportURL)
        lSource.Endpoint.Address = lAddress
        Dim lJson = lSource.insertOilBaseReal(lStr)
        ' The reply must be a JSON object. For example, {"success":true,"message":"ok"} gives
        ' handleOK with mValue ok, while success false keeps handleFail but still carries the
        ' server's message. A missing or non-boolean success field makes the Boolean cast throw,
        ' and PluginMain's catch reports it.
        Dim lObj = JObject.Parse(lJson)
        Dim lSuc = CType(lObj("success"), Boolean)
        lResult.mValue = lObj.Value(Of String)("message")
        If lSuc Then
            lResult.mResult = EMHandleResult.handleOK
        End If
        Return lResult
    End Function

    ''' <summary>
    ''' Follows the same steps as exportRealData, but uses daily rows, mDailyExportURL and
    ''' insertOilBaseRealStockDaily.
    ''' </summary>
    Public Function exportDailyData() As HandleResult(Of String)
        Dim lResult As New HandleResult(Of String)(EMHandleResult.handleFail)
        If MyHub.mMain.mTankMonitor Is Nothing OrElse MyHub.mMain.mTankMonitor.mTankFarm Is Nothing Then
            lResult.mValue = "罐区数据未初始化，请确认设置正确，再登陆系统重试"
            Return lResult
        End If
        If mTankList.Count <= 0 Then
            lResult.mValue = "无罐表信息，需要确认是否已组建罐配置信息"
            Return lResult
        End If
        Dim lDataSend As New List(Of Data_insertOilBaseRealStockDaily)
        For Each lTank In mTankList.Values
            Dim lData As New Data_insertOilBaseRealStockDaily(lTank.mData)
            lDataSend.Add(lData)
        Next
        Dim lSend As New DataDailyArgs(lDataSend)
        Dim lStr = JsonConvert.SerializeObject(lSend)
        Dim lSource = New SyvotorLiquidLevelService.centerservicebeanDelegateClient()
        Dim lAddress = New EndpointAddress(MyHub.mMain.mProperty.mDailyExportURL)
        lSource.Endpoint.Address = lAddress
        Dim lJson = lSource.insertOilBaseRealStockDaily(lStr)
        Dim lObj = JObject.Parse(lJson)
        Dim lSuc = CType(lObj("success"), Boolean)
        lResult.mValue = lObj.Value(Of String)("message")
        If lSuc Then
            lResult.mResult = EMHandleResult.handleOK
        End If
        Return lResult
    End Function

    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If MyHub.mBase.mGlobalEvent IsNot Nothing Then RemoveHandler MyHub.mBase.mGlobalEvent.eRestart, AddressOf handleTMRestart
                If mTankList IsNot Nothing Then
                    mTankList.Clear()
                End If
            End If
            ' eRebindTankMonitorCompletedEvent is the hidden backing field VB generates for the
            ' event; setting it to Nothing drops every subscriber.
            Me.eRebindTankMonitorCompletedEvent = Nothing
            mTankList = Nothing
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Attached to each bound tank's eReceiveData but does nothing, because the exports read
    ''' lTank.mData at the time they run.
    ''' </summary>
    Private Sub TankDataChanged(sender As Object, e As TankChangedEventArgs)

    End Sub

    ''' <summary>
    ''' Suspend and resume are forwarded to PluginMain. Restart rebinds to the TankMonitor module if
    ''' it is registered, otherwise to SoftTankMonitor, and raises eRebindTankMonitorCompleted only
    ''' when it has subscribers. Exceptions from subscribers are logged and not rethrown, and if
    ''' neither module is registered nothing changes.
    ''' </summary>
    Private Sub handleTMRestart(sender As Object, e As GlobalEventArgs)
        If e.mExtendModule = DalnoLixRv.ExtendModuleEnum.TankMonitor OrElse e.mExtendModule = DalnoLixRv.ExtendModuleEnum.SoftTankMonitor Then
            If e.mEvent = DalnoLixRv.EMRestart.suspend Then
                If MyHub.mMain IsNot Nothing Then
                    MyHub.mMain.suspend()
                End If
            ElseIf e.mEvent = DalnoLixRv.EMRestart.resume Then
                If MyHub.mMain IsNot Nothing Then
                    MyHub.mMain.comeback()
                End If
            ElseIf e.mEvent = DalnoLixRv.EMRestart.restart Then
                Dim lTM As TankMonitorMain = Nothing
                If MyHub.mBase.mySystemExtend.ContainsKey(DalnoLixRv.ExtendModuleEnum.TankMonitor) Then
                    lTM = MyHub.mBase.mySystemExtend(DalnoLixRv.ExtendModuleEnum.TankMonitor)
                    bindTankMonitor(lTM)
                    If eRebindTankMonitorCompletedEvent IsNot Nothing Then
                        Try
                            RaiseEvent eRebindTankMonitorCompleted(Me, EventArgs.Empty)
                        Catch ex As Exception
                            MyHub.mBase.mDebugLog.writerError(sender, ex)
                        End Try
                    End If
                ElseIf MyHub.mBase.mySystemExtend.ContainsKey(DalnoLixRv.ExtendModuleEnum.SoftTankMonitor) Then
                    lTM = MyHub.mBase.mySystemExtend(DalnoLixRv.ExtendModuleEnum.SoftTankMonitor)
                    bindTankMonitor(lTM)
                    If eRebindTankMonitorCompletedEvent IsNot Nothing Then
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


End Class

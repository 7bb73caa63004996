' Connects to an OPC server and feeds item changes to the gauges that own the items. init resolves
' the server from the configured ProgID or CLSID. start then connects, adds one group, registers
' every gauge's OPC items in that group and starts a one-second indicator timer, in that order.
' Change notifications arrive in OpcGroup_DataChanged, which copies each value into the matching
' item, hands it to its gauge, pulses the communication indicator and invokes the receive callback
' asynchronously. Dispose detaches the handlers, removes the group and disconnects.
Imports Lorvinix.OpcClient
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.DBProxy.DBArmor

Public Class OpcClientAdapter
    Inherits IOAdapterBase


    Protected mOPCClientConnectConfig As DalnoLix.Entity.Config_OPCClientConnectInfo
    Private _OpcServer As OpcServer
    Private _OpcGroup As OpcGroup
    ''' <summary>
    ''' Every gauge's item objects are added here as references, so writing mValue here updates the
    ''' same objects held in the gauge configurations. The list is also the lookup table for
    ''' incoming client handles.
    ''' </summary>
    Private _OpcItemList As New List(Of OPCItemConfig)

    Protected mGaugeList As Dictionary(Of Integer, GaugeBase)
    Protected _commShowTimer As Timers.Timer
    ''' <summary>
    ''' Toggles each time the indicator fires, so successive messages alternate between the P and M
    ''' classes.
    ''' </summary>
    Private _flag As Boolean
    ''' <summary>
    ''' Gives Nothing for a missing gauge, for a gauge of another type (the cast throws) and for a
    ''' null gauge list.
    ''' </summary>
    Protected Function getGauge(ByVal pGID As Guid) As GaugeOpc
        Try
            Dim _g = mGaugeList.Values.FirstOrDefault(Function(p) p.mGID = pGID)
            If _g Is Nothing Then
                Return Nothing
            End If
            Return CType(_g, GaugeOpc)
        Catch ex As Exception
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Reports disconnected both before init has created a server and while the created server is
    ''' not connected.
    ''' </summary>
    Public Overrides ReadOnly Property disConnected As Boolean
        Get
            If _OpcServer Is Nothing Then Return True
            If _OpcServer.IsConnected = False Then Return True
            Return False

        End Get
    End Property
    Public Overrides Function init() As SuccessFailResult
        Dim _type As Type
        Try
            ' fProgID may hold either a CLSID in GUID form or a ProgID. With throwOnError set to
            ' True, a lookup failure throws and ends up in the Catch. There is no COM registry for a
            ' ProgID: the OPC client finds the server class by the ProgID itself when it connects.
            If DataTypeCheck.isGUID(mOPCClientConnectConfig.fProgID) Then
                _type = Type.GetTypeFromCLSID(New Guid(mOPCClientConnectConfig.fProgID), mOPCClientConnectConfig.fHostName, True)
            Else
                _OpcServer = New OpcServer(mOPCClientConnectConfig.fProgID, mOPCClientConnectConfig.fHostName)
                Return MyBase.init()
            End If

        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "OpcClientAdapter.init")
            Return Lorvinix.ShareModule.SuccessFailResult.createFailResult(ex)
        End Try
        ' An unresolved CLSID is shown to the user in a message box and returned as a failure,
        ' leaving _OpcServer unset so that start fails early.
        If _type Is Nothing Then
            Dim _re = SuccessFailResult.createFailResult("OPC服务" & mOPCClientConnectConfig.fProgID & "无效，请检查OPC服务")
            MsgBox(_re.mInfo, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return _re.getSelf
        End If
        ' The server is created from the resolved type's GUID in string form.
        _OpcServer = New OpcServer(_type.GUID.ToString, mOPCClientConnectConfig.fHostName)
        Return MyBase.init()
    End Function
    ''' <summary>
    ''' The steps must run in order: the group needs a connected server, the items need the group,
    ''' and the DataChanged handler is attached when the group is created, before any item exists. A
    ''' failed connect is logged, shown and returned, and group or item failures stop start before
    ''' the timer is bound.
    ''' </summary>
    Public Overrides Function start() As SuccessFailResult
        If _OpcServer Is Nothing Then Return SuccessFailResult.createFailResult("OPC服务名称不能为空")
        Try
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Opc_CallBefore, "连接OPC服务...")
            _OpcServer.Connect()
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerAlsoShowError(Me, ex, "", "OPC服务器无法连接")
            Return SuccessFailResult.createFailResult("OPC服务器无法连接")
        End Try
        Dim _re = createGroup()
        If _re.mResult <> EMSuccessFail.resultSuccess Then
            Return _re.getSelf
        End If

        _re = Nothing
        Dim _reOpcItem = createOpcItem()
        If _reOpcItem.mResult <> EMSuccessFail.resultSuccess Then
            Return _reOpcItem.getSelf
        End If
        _reOpcItem = Nothing
        ' Data changes arriving within 100 ms of this point wait in the throttle of
        ' OpcGroup_DataChanged before they are applied.
        _updateTime = Date.Now
        bindEvents()
        Return SuccessFailResult.mSuccessResult
    End Function
    Private Function createGroup() As SuccessFailResult
        If _OpcServer Is Nothing Then
            Return SuccessFailResult.createFailResult("OPC Server没有初始化")
        End If
        _OpcGroup = _OpcServer.AddGroup(mOPCClientConnectConfig.fGroupName, mOPCClientConnectConfig.fPatrolInterval, True)
        ' A null group from AddGroup is not reported as a failure here; createOpcItem then fails
        ' on the missing group.
        If _OpcGroup IsNot Nothing Then
            AddHandler _OpcGroup.DataChanged, AddressOf OpcGroup_DataChanged
        End If
        Return SuccessFailResult.mSuccessResult
    End Function
    Private Function createOpcItem() As SuccessFailResult
        If _OpcGroup Is Nothing Then
            Return SuccessFailResult.createFailResult("OPC Group没有初始化")
        End If
        ' Gauges with no item list or an empty one contribute nothing.
        For Each _gauge In mGaugeList.Values
            If _gauge.mConfig.mOPCItems IsNot Nothing AndAlso _gauge.mConfig.mOPCItems.Count > 0 Then
                _OpcItemList.AddRange(_gauge.mConfig.mOPCItems)
            End If
        Next
        Dim re = _OpcGroup.AddItems(_OpcItemList)
        ' Items the server rejects are logged and posted to the message center, but the method
        ' still returns success, so start continues with whichever items were added.
        For Each item In re
            If item.ResultID.Failed Then
                Dim _info = "Failed to add item """ + item.ItemName + """ Error: " + item.ResultID.Name.Name & "OPC：" & mCommConfig.fName
                MyHub.mBase.mDebugLog.writerTrace(_info, "OPC" & mCommConfig.fName)
                MyHub.mBase.mMessageCenter.addMessage(_info, EMMessageStatus.error)
            End If
        Next
        Return SuccessFailResult.mSuccessResult
    End Function

    Private _updateTime As Date

    Private Sub OpcGroup_DataChanged(ByVal subscriptionHandle As Object, ByVal requestHandle As Object, ByVal values() As ItemValueResult)
        ' Nothing is applied while the hub is missing or halted.
        If MyHub.mBase IsNot Nothing Then
            If MyHub.mBase.mHalt Then Return
        Else
            Return
        End If

        ' A notification that arrives less than 100 ms after the last processed one waits 100 ms
        ' before it is applied; its values are not dropped, as only changes are sent.
        Dim _span = Date.Now.Subtract(_updateTime)
        If _span.TotalMilliseconds < 100 Then Threading.Thread.Sleep(100)
        For Each item In values
            ' Incoming values are matched to configured items by client handle, read as a Guid;
            ' values with no matching item are skipped.
            Dim x = _OpcItemList.Find(Function(p) p.mClientHandle = CType(item.ClientHandle, Guid))
            If x IsNot Nothing Then
                x.mValue = item.Value
                x.mValueResult = item
                Dim _gg = getGauge(x.mObjGID)
                If _gg IsNot Nothing Then
                    _gg.handlerReadCommandReturn(x)
                End If
            End If
        Next
        ' Calling the timer handler directly pulses the indicator when data arrives, still limited
        ' to once per second by _showIOTime.
        _commShowTimer_Elapsed(Me, Nothing)
        _updateTime = Date.Now

        ' The delegate is copied to a local before the null check and invoked with BeginInvoke, so
        ' the notification thread does not wait on the receiver.
        Dim tCallback As DGReceiveData = dReceiveData
        If tCallback IsNot Nothing Then
            tCallback.BeginInvoke(Nothing, Nothing, Nothing)
        End If

    End Sub

    Sub New(ByVal pComConfig As DalnoLix.Entity.Config_Communication, ByVal pGaugeList As Dictionary(Of Integer, GaugeBase), ByVal pDGReceive As DGReceiveData)
        MyBase.New(pDGReceive, True)
        mCommConfig = pComConfig
        mOPCClientConnectConfig = mCommConfig.getInnerExtendObject(Of DalnoLix.Entity.Config_OPCClientConnectInfo)()
        mGaugeList = pGaugeList
    End Sub

    Private Sub bindEvents()
        If _commShowTimer Is Nothing Then
            ' The timer is created once and reused; breakEvents stops it and removes the handler,
            ' so a later bindEvents adds back a single handler.
            _commShowTimer = New Timers.Timer(1000)
        End If
        AddHandler _commShowTimer.Elapsed, AddressOf _commShowTimer_Elapsed
        _commShowTimer.Start()
    End Sub
    Private Sub breakEvents()
        If _commShowTimer IsNot Nothing Then
            _commShowTimer.Stop()
            RemoveHandler _commShowTimer.Elapsed, AddressOf _commShowTimer_Elapsed
        End If
    End Sub
    Private _showIOTime As Date = Date.MinValue
    ''' <summary>
    ''' Shared by the timer and OpcGroup_DataChanged. The 1000 ms check against _showIOTime allows
    ''' at most one indicator message per second, so a data change 300 ms after a message sends
    ''' nothing.
    ''' </summary>
    Private Sub _commShowTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        If disConnected Then Return
        Dim _span = Date.Now.Subtract(_showIOTime)
        If _span.TotalMilliseconds < 1000 Then Return
        _showIOTime = Date.Now
        If _flag Then
            MyHub.mBase.mGlobalEvent.raiseCommMessageEvent(DalnoLix.Entity.ModShareDefind.EMCommMessageClass.P, Nothing, Me.mCommConfig, "")
        Else
            MyHub.mBase.mGlobalEvent.raiseCommMessageEvent(DalnoLix.Entity.ModShareDefind.EMCommMessageClass.M, Nothing, Me.mCommConfig, "")
        End If
        _flag = Not _flag

    End Sub

    ''' <summary>
    ''' DataChanged is detached before the group is removed, so later notifications no longer reach
    ''' this adapter, and only then is the server disconnected. Errors are logged, not rethrown, and
    ''' the references are cleared even when disposing is False.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then

            Try
                breakEvents()
                If _OpcGroup IsNot Nothing Then
                    RemoveHandler _OpcGroup.DataChanged, AddressOf OpcGroup_DataChanged
                    ' _OpcServer is non-null whenever a group exists, since the group came from
                    ' AddGroup on it.
                    _OpcServer.RemoveGroup(_OpcGroup)
                End If

                If _OpcServer IsNot Nothing Then
                    _OpcServer.Disconnect()
                End If
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(Me, ex)
            End Try


        End If
        _commShowTimer = Nothing
        _OpcGroup = Nothing
        _OpcServer = Nothing
        mGaugeList = Nothing

        mOPCClientConnectConfig = Nothing

        MyBase.Dispose(disposing)
    End Sub

End Class

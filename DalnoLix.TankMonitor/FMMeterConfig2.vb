' Lets the user view and edit gauge configurations, grouped in a tree under the communication
' channels they use. On load it reads the communication configs first, then the gauge configs,
' linking each gauge to its channel. It then builds a tree with an "all" root, one node per usable
' channel, a node for unlinked gauges and gauge nodes beneath, and binds the full gauge list to a
' grid. Picking a tree node or a grid row sets _CurrentGauge, which the modify, delete, copy,
' extra-parameter and range/overtime actions act on. Each successful change sets _Change, and
' closing the form then raises a module restart event.
Imports DevComponents.DotNetBar
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.OpcClient
Imports DalnoLix.HostView
Imports Lorvinix.DBProxy.DBArmor

Public Class FMMeterConfig2
    ''' <summary>
    ''' Shared data access for gauge rows: loads the full list, inserts, updates and deletes, and
    ''' reloadGauge sets its condition fGID before fetching a single row.
    ''' </summary>
    Private _DA As New TM_Gauge_ConfigDA(True)
    ''' <summary>
    ''' Sticky flag: once any add, copy, modify, delete, extra-parameter or range change succeeds it
    ''' stays True, and FormClosed uses it to request a module restart.
    ''' </summary>
    Private _Change As Boolean = False
    ''' <summary>
    ''' Selected gauge. showSingle and the grid's changed event set it; refreshView clears it at the
    ''' root and channel levels, and a delete clears it too. checkControl enables buttons from it.
    ''' </summary>
    Private _CurrentGauge As DalnoLix.Entity.TM_Gauge_Config
    Private _loaded As Boolean = False
    ''' <summary>
    ''' Root of the tree; showTree replaces it on every rebuild, so nodes held from an earlier build
    ''' are detached.
    ''' </summary>
    Private _topNode As TreeNode
    ''' <summary>
    ''' Child of the root that holds gauges with no channel or with a channel that got no tree node;
    ''' it has no Tag, unlike channel nodes.
    ''' </summary>
    Private _NoConnectNode As TreeNode
    ''' <summary>
    ''' Channels that received a tree node, rebuilt by showComm. It is offered as the choice list in
    ''' the modify dialog and decides where showGauge hangs each gauge.
    ''' </summary>
    Private _usedCommunicationList As List(Of DalnoLix.Entity.Config_Communication)
    ''' <summary>
    ''' Created in loadComm and disposed in FormClosed. Its mCommunicationList is what every
    ''' linkCommunication call uses.
    ''' </summary>
    Private _CommDA As Config_CommunicationDA
    ''' <summary>
    ''' In-memory gauge list that backs both the grid and the tree; add, modify, reload and delete
    ''' edit it directly as well as the store.
    ''' </summary>
    Private _gaugeList As List(Of Entity.TM_Gauge_Config)
    ''' <summary>
    ''' Modbus items read for the source gauge during a copy, filled by copyModbusAddress.
    ''' </summary>
    Private _modbusConfig As List(Of DalnoLix.Entity.ModbusItem)
    Private _modbusConfigDeleted As New List(Of DalnoLix.Entity.ModbusItem)
    Public ReadOnly Property mCurrentGauge As DalnoLix.Entity.TM_Gauge_Config
        Get
            Return _CurrentGauge
        End Get
    End Property
    ''' <summary>
    ''' Enables Delete, Modify and More only while a gauge is selected. It then passes all four
    ''' buttons to mBase.setControlEnable with False and lets mSNControler decide on the
    ''' range/overtime button.
    ''' </summary>
    Private Sub checkControl()
        If _CurrentGauge Is Nothing Then
            xButtonDelete.Enabled = False
            xButtonModify.Enabled = False
            xButtonMore.Enabled = False
        Else
            xButtonDelete.Enabled = True
            xButtonModify.Enabled = True
            xButtonMore.Enabled = True
        End If
        MyHub.mBase.setControlEnable(xButtonAdd, False)
        MyHub.mBase.setControlEnable(xButtonModify, False)
        MyHub.mBase.setControlEnable(xButtonDelete, False)
        MyHub.mBase.setControlEnable(xButtonMore, False)

        MyHub.mBase.mSNControler.disableIfLessProfessional(xRangAndOvertimeConfig, "")
    End Sub
    ''' <summary>
    ''' Ignored in the designer. At run time it releases the communication data access, and raises
    ''' the restart event keyed by this module's extend key only if _Change was set.
    ''' </summary>
    Private Sub FrmMeterConfig_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Me.DesignMode Then
        Else
            If _CommDA IsNot Nothing Then
                _CommDA.Dispose()
                _CommDA = Nothing
            End If
            If _Change Then
                MyHub.mBase.mGlobalEvent.raiseModuleRestartEvent(MyHub.mModuleMain.getExtendKey(), "配置信息改变，需要重启监控模块.")
            End If
        End If
    End Sub
    ''' <summary>
    ''' The order matters. loadComm must come before loadGaugeConfig because linking reads
    ''' _CommDA.mCommunicationList, and the tree must exist before checkControl and later selections
    ''' look nodes up by name.
    ''' </summary>
    Private Sub FrmMeterConfig_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If Me.DesignMode Then

        Else
            loadComm()
            loadGaugeConfig()
            showTree()
            xGridView1.setDataSource(_gaugeList)
            checkControl()
            _loaded = True
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the whole tree from the current lists. Channel nodes go in first, then the unlinked
    ''' node is appended after them, then gauges are attached. showGauge ends by switching to the
    ''' grid.
    ''' </summary>
    Private Sub showTree()
        If _topNode IsNot Nothing Then
            _topNode.Nodes.Clear()
        End If

        xTreeView1.Nodes.Clear()
        _topNode = New TreeNode
        _topNode.Name = "all"
        _topNode.Text = "所有"
        _topNode.ImageKey = "Computer"
        _topNode.SelectedImageKey = "Computer"
        xTreeView1.Nodes.Add(_topNode)
        showComm()
        _NoConnectNode = New TreeNode
        _NoConnectNode.Name = "NoConnect"
        _NoConnectNode.Text = "未关联仪表"
        _NoConnectNode.ImageKey = "DisConnect"
        _NoConnectNode.SelectedImageKey = "DisConnect"
        _topNode.Nodes.Add(_NoConnectNode)
        showGauge()
        xTreeView1.ExpandAll()
    End Sub
    Private Sub loadComm()
        _CommDA = New Config_CommunicationDA
        _CommDA.loadAllCommData(MyHub.mModuleMain.getExtendKey)
    End Sub
    ''' <summary>
    ''' A channel gets a node only if its fInnerExtendString is non-empty and the protocol factory
    ''' succeeds. The node name is the channel GID string, which getCOMNode and refreshView match
    ''' on. The text is "name-&gt;" plus port and protocol details.
    ''' </summary>
    Private Sub showComm()
        If _topNode IsNot Nothing Then
            _usedCommunicationList = New List(Of DalnoLix.Entity.Config_Communication)
            If _CommDA IsNot Nothing Then
                If _CommDA.mCommunicationList IsNot Nothing Then
                    If _CommDA.mCommunicationList.Count > 0 Then
                        Dim pnode As TreeNode
                        For Each pCom As Entity.Config_Communication In _CommDA.mCommunicationList
                            If String.IsNullOrEmpty(pCom.fInnerExtendString) = False Then
                                If TankProtocolFactory.getProtocolExtend(pCom).mResult = EMSuccessFail.resultSuccess Then
                                    pnode = New TreeNode
                                    pnode.Name = pCom.mGID.ToString
                                    pnode.Text = pCom.fName
                                    pnode.Text &= "->"
                                    ' Serial channels marked as assistant are skipped before the
                                    ' node is added, so they are also left out of
                                    ' _usedCommunicationList. A serial node reads like "Tank
                                    ' A->COM3-<protocol text>(CIU:5)". A Modbus server channel
                                    ' shows "ip:port-<protocol text>", and any other channel shows
                                    ' only "name->".
                                    If pCom.fMediaType = DalnoLix.Entity.EMMediaType.串口 Then
                                        If pCom.fIsAssistant Then
                                            Continue For
                                        Else
                                            Dim pExtend As SerialPortExtendBase = pCom.mExtend
                                            pnode.Text &= pExtend.fSerialPort & "-" & TMEnumProvider.getProtocolTypeText(pCom.fProtocolType) & "(CIU:" & pExtend.fCIUAddress & ")"
                                        End If
                                    ElseIf pCom.fProtocolType = DalnoLix.Entity.EnumProtocolType.ModbusServer Then
                                        Dim pExtend As ModbusTcpClientExtend = pCom.mExtend
                                        pnode.Text &= Convert.ToString(pExtend.mRemoteIP) & ":" & pExtend.fRemotePort & "-" & TMEnumProvider.getProtocolTypeText(pCom.fProtocolType)
                                    End If
                                    pnode.Tag = pCom
                                    pnode.ImageKey = "Connect"
                                    pnode.SelectedImageKey = "Connect"
                                    _topNode.Nodes.Add(pnode)
                                    _usedCommunicationList.Add(pCom)
                                End If
                            End If
                        Next
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fetches every gauge and attaches its communication object from the already loaded channel
    ''' list; this needs _CommDA, so loadComm must run first.
    ''' </summary>
    Private Sub loadGaugeConfig()
        _gaugeList = _DA.mFunctions.getAllList("")
        If _gaugeList IsNot Nothing AndAlso _gaugeList.Count > 0 Then
            For Each pGauge As Entity.TM_Gauge_Config In _gaugeList
                pGauge.linkCommunication(_CommDA.mCommunicationList)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Chooses each gauge's parent. An empty fCommGID goes to the unlinked node. A GID found in
    ''' _usedCommunicationList goes to that channel's node. A GID for a skipped or unknown channel
    ''' also goes to the unlinked node.
    ''' </summary>
    Private Sub showGauge()
        If _gaugeList.Count > 0 Then
            For Each pGauge As Entity.TM_Gauge_Config In _gaugeList
                Dim pParentNode As TreeNode
                If pGauge.fCommGID = Guid.Empty Then
                    pParentNode = _NoConnectNode
                Else
                    If _usedCommunicationList.Exists(Function(p) p.mGID = pGauge.fCommGID) Then
                        pParentNode = getCOMNode(pGauge.fCommGID)
                    Else
                        pParentNode = _NoConnectNode
                    End If
                End If

                If pParentNode IsNot Nothing Then
                    Dim pnode As New TreeNode
                    pnode.Name = pGauge.fGID.ToString
                    ' Gauge nodes are named by fGID so they can later be found with Nodes.Find. If
                    ' the tank lookup succeeds the text becomes e.g. "3(Tank:T01)"; otherwise it
                    ' is the meter address alone.
                    Dim pTank As SuccessFailResult(Of String) = MyHub.mModuleMain.mConfigDataProxy.getTankNameByGID(pGauge.fTankGID)
                    If pTank.mResult = EMSuccessFail.resultSuccess Then
                        pnode.Text = pGauge.fMeterAddress & "(Tank:" & pTank.mValue & ")"
                    Else
                        pnode.Text = pGauge.fMeterAddress
                    End If

                    pnode.Tag = pGauge
                    pnode.ImageKey = "Gauge"
                    pnode.SelectedImageKey = "Gauge"
                    pParentNode.Nodes.Add(pnode)
                End If
            Next
        End If
        showGrid()
    End Sub
    ''' <summary>
    ''' Looks only at direct children of the root; when no channel node carries that GID name it
    ''' falls back to the unlinked node.
    ''' </summary>
    Private Function getCOMNode(pCOM As Guid) As TreeNode
        If _topNode.Nodes.ContainsKey(pCOM.ToString) Then
            Return _topNode.Nodes.Item(pCOM.ToString)
        End If
        Return _NoConnectNode
    End Function
    ''' <summary>
    ''' Returns the channel GID string for a selected channel node (level 1) or for a gauge's parent
    ''' (level 2). The unlinked node has no Tag, so it and its gauges give an empty string, as do
    ''' the root and no selection.
    ''' </summary>
    Private Function getDefaultCOM() As String
        If xTreeView1.SelectedNode Is Nothing Then
            Return String.Empty
        Else
            If xTreeView1.SelectedNode.Level = 1 Then
                If xTreeView1.SelectedNode.Tag Is Nothing Then
                    Return String.Empty
                Else
                    Return xTreeView1.SelectedNode.Name
                End If
            ElseIf xTreeView1.SelectedNode.Level = 2 Then
                If xTreeView1.SelectedNode.Parent.Tag Is Nothing Then
                    Return String.Empty
                Else
                    Return xTreeView1.SelectedNode.Parent.Name
                End If
            Else
                Return String.Empty
            End If
        End If
    End Function
    ''' <summary>
    ''' A new gauge starts Detached; addRow marks it Added only after the dialog is confirmed.
    ''' </summary>
    Private Sub xButtonAdd_Click(sender As Object, e As EventArgs) Handles xButtonAdd.Click
        Dim pGauge As New DalnoLix.Entity.TM_Gauge_Config
        pGauge.mRowState = DataRowState.Detached
        Dim pResult As SuccessFailResult = addRow(pGauge)
        If pResult.mResult = EMSuccessFail.resultSuccess Then
            _Change = True
        End If
    End Sub
    ''' <summary>
    ''' Clones the source's fields into a new object with a fresh mGID and runs it through addRow,
    ''' so the user edits it and the duplicate checks apply. A copy left on the same channel and
    ''' address is therefore rejected. Only after a successful add are extended properties, Modbus
    ''' addresses or OPC items copied.
    ''' </summary>
    Private Function addCopyRow(pSourceBase As DalnoLix.Entity.TM_Gauge_Config) As SuccessFailResult
        Try
            Dim pGauge As New DalnoLix.Entity.TM_Gauge_Config
            pSourceBase.copyTo(pGauge, GetType(DalnoLix.Entity.TM_Gauge_Config), False, False)
            pGauge.mGID = Guid.NewGuid
            pGauge.mRowState = DataRowState.Added
            Dim pResult As SuccessFailResult = addRow(pGauge)
            If pResult.mResult = EMSuccessFail.resultSuccess Then
                Dim pOldGaugeExtend As New GaugeExtendProperty(pSourceBase.fGID)
                pOldGaugeExtend.load()
                ' Extended properties are loaded for the source fGID and re-keyed to the new
                ' gauge's fGID; nothing is saved if copyTo returns Nothing.
                Dim pNewExtend As GaugeExtendProperty = pOldGaugeExtend.copyTo(pGauge.fGID)
                If pNewExtend IsNot Nothing Then
                    pNewExtend.save(Nothing)
                End If
                If pGauge.mCommunicationConfig Is Nothing Then
                Else
                    ' Modbus channels get an optional address copy. For OPC channels the
                    ' carried-over OPC items are either rebound to the new gauge or dropped, and
                    ' updateAndSubmit persists the gauge in both cases.
                    Select Case pGauge.mCommunicationConfig.fProtocolType
                        Case DalnoLix.Entity.EnumProtocolType.ModbusClient, DalnoLix.Entity.EnumProtocolType.ModbusServer
                            If MsgBox("此设备通讯协议为Modbus类通讯,是否同时复制Modbus地址", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.Yes Then
                                copyModbusAddress(pSourceBase, pGauge)
                            End If
                        Case DalnoLix.Entity.EnumProtocolType.OPC
                            If MsgBox("此设备关联通讯为OPC通讯,是否同时复制OPC配置项", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.Yes Then
                                copyOPCConfig(pGauge)
                            Else
                                pGauge.mOPCItems = Nothing
                            End If
                            _DA.updateAndSubmit(pGauge)
                    End Select
                End If
                MyHub.mBase.mAppLog.addLog(Of DalnoLix.Entity.TM_Gauge_Config)(EMLogType.Add, MyHub.mModuleMain.getExtendKey, "复制新仪表", MyHub.mBase.mUserName, pGauge)
                MyHub.mBase.mMessageCenter.addMessage("复制新仪表" & pGauge.fGaugeName & "成功", EMMessageStatus.Success)
            End If
            Return pResult.getSelf
        Catch ex As Exception
            Dim pNewResult As SuccessFailResult = SuccessFailResult.createFailResult("复制新仪表失败:" & ex.Message)
            MyHub.mBase.mDebugLog.writerError(Me, ex, "FMMeterConfig.addCopyRow")
            MyHub.mBase.mMessageCenter.addMessage(pNewResult.mInfo, EMMessageStatus.Error)
            Return pNewResult.getSelf
        End Try
    End Function
    ''' <summary>
    ''' Uses the first returned item's address as the base, lets the user pick a new start, and
    ''' shifts every item by the same delta. For example, items at 100, 101 and 105 with a new start
    ''' of 200 give a delta of 100 and addresses 200, 201 and 205. Cancelling copies nothing.
    ''' </summary>
    Private Sub copyModbusAddress(pSourceBase As DalnoLix.Entity.TM_Gauge_Config, pNewBase As DalnoLix.Entity.TM_Gauge_Config)
        Dim pModbusDA As New TM_ModbusRequestDA
        _modbusConfig = pModbusDA.getListByObject(pSourceBase.fGID)
        If _modbusConfig IsNot Nothing AndAlso _modbusConfig.Count > 0 Then
            Dim pMinIndex As Integer = _modbusConfig(0).mValueAddress
            Dim pNewIndex As New DlgNewBeginIndex
            pNewIndex.mIndex = pMinIndex
            If pNewIndex.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim pNewIndexCha As Integer = pNewIndex.mIndex - pMinIndex
                Dim pListNew As New List(Of DalnoLix.Entity.ModbusItem)
                For Each pModbusOld As DalnoLix.Entity.ModbusItem In _modbusConfig
                    ' Each clone gets a new GID, the new gauge as owner, the current user and
                    ' time, and Added state, so the whole batch is submitted as inserts in one
                    ' call.
                    Dim pModbusItem As DalnoLix.Entity.ModbusItem = pModbusOld.Clone
                    pModbusItem.mValueAddress += pNewIndexCha
                    pModbusItem.fGID = Guid.NewGuid
                    pModbusItem.mObjGID = pNewBase.fGID
                    pModbusItem.mLastUser = MyHub.mBase.mUserManager.userName
                    pModbusItem.mLastTime = Now
                    pModbusItem.mRowState = DataRowState.Added
                    pListNew.Add(pModbusItem)
                Next
                pModbusDA.submit(pListNew, "")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Points every OPC item at the new gauge and gives it a new client handle, so the copy does
    ''' not share handles with the source gauge.
    ''' </summary>
    Private Sub copyOPCConfig(pNewBase As DalnoLix.Entity.TM_Gauge_Config)
        For Each pItem As OPCItemConfig In pNewBase.mOPCItems
            pItem.mObjGID = pNewBase.fGID
            pItem.mClientHandle = Guid.NewGuid
        Next
    End Sub
    Private Sub loadData()

    End Sub
    ''' <summary>
    ''' Shows the edit dialog on pGauge. After OK it scans the in-memory list, which does not yet
    ''' hold pGauge. For each existing gauge it tests the same channel plus meter address first,
    ''' then the same tank plus duty. The first hit aborts with a message and a fail result. Cancel
    ''' returns mDoNothingResult, which callers do not treat as success.
    ''' </summary>
    Private Function addRow(ByVal pGauge As DalnoLix.Entity.TM_Gauge_Config) As SuccessFailResult
        Dim f As New DlgMeterConfigModify
        f.setData(pGauge, _usedCommunicationList)
        Try
            If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                pGauge.mRowState = DataRowState.Added
                For Each pGauges As Entity.TM_Gauge_Config In _gaugeList
                    If pGauges.fCommGID = pGauge.fCommGID AndAlso pGauges.fMeterAddress = pGauge.fMeterAddress Then
                        Dim pNewResult As SuccessFailResult = SuccessFailResult.createFailResult("仪表地址重复, 仪表地址" & pGauge.fMeterAddress.ToString & "已存在。")
                        MsgBox(pNewResult.mInfo, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                        Return pNewResult.getSelf
                    ElseIf pGauges.fTankGID = pGauge.fTankGID AndAlso pGauges.fGaugeDuty = pGauge.fGaugeDuty Then
                        Dim pResult As SuccessFailResult = SuccessFailResult.createFailResult("同一个罐下相同职表的仪表只能添加一次。")
                        MsgBox(pResult.mInfo, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                        Return pResult.getSelf
                    End If
                Next
                ' Only after validation is the gauge added to the list, linked, inserted, and the
                ' tree rebuilt. The new node is then selected, which switches to the single-record
                ' view.
                _gaugeList.Add(pGauge)
                pGauge.linkCommunication(_CommDA.mCommunicationList)
                _DA.insertAndCallLink(pGauge, Nothing, False)
                showTree()
                expandGaugeFromTree(pGauge.fGID.ToString)
                MyHub.mBase.mAppLog.addUserLog(Of DalnoLix.Entity.TM_Gauge_Config)(EMLogType.Add, MyHub.mModuleMain.getExtendKey, "添加仪表" & pGauge.fMeterAddress, pGauge)
                Return SuccessFailResult.mSuccessResult
            Else
                Return SuccessFailResult.mDoNothingResult
            End If
        Catch ex As Exception
            Dim pResult As SuccessFailResult = SuccessFailResult.createFailResult("无法添加仪表记录。" & ex.Message)
            MyHub.mBase.mDebugLog.writerError("MeterConfig.Add", ex)
            MsgBox(pResult.mInfo, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return pResult.getSelf
        Finally
            f.Close()
            checkControl()
        End Try
    End Function
    ''' <summary>
    ''' Extra parameters exist only for serial or network channels using Modbus, Enraf or OPC. Each
    ''' protocol's config call returns whether it changed something. Because the call sits left of
    ''' OrElse it always runs, and a True in _Change is never reset. A gauge with no channel does
    ''' nothing.
    ''' </summary>
    Private Sub xButtonMore_Click(sender As Object, e As EventArgs) Handles xButtonMore.Click
        If mCurrentGauge Is Nothing Then
            MsgBox("请选择要设置的行。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        Else
            With mCurrentGauge
                If .mCommunicationConfig Is Nothing Then

                Else
                    If .mCommunicationConfig.fMediaType = DalnoLix.Entity.EMMediaType.串口 OrElse .mCommunicationConfig.fMediaType = DalnoLix.Entity.EMMediaType.网络 Then
                        Select Case .mCommunicationConfig.fProtocolType
                            Case DalnoLix.Entity.EnumProtocolType.ModbusClient, DalnoLix.Entity.EnumProtocolType.ModbusServer
                                _Change = ProtocolModbusBase.config(mCurrentGauge) OrElse _Change
                            Case DalnoLix.Entity.EnumProtocolType.EnRafBPM, DalnoLix.Entity.EnumProtocolType.EnRafTSP
                                _Change = ProtocolEnraf.config(mCurrentGauge) OrElse _Change
                            Case DalnoLix.Entity.EnumProtocolType.OPC
                                _Change = ProtocolOPC.config(mCurrentGauge) OrElse _Change
                            Case Else
                                MsgBox("此设备没有可配置的参数项", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                                Exit Sub
                        End Select
                    Else
                        MsgBox("此设备没有可配置的参数项", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                        Exit Sub
                    End If
                    ' The gauge is written back only if the protocol dialog left its row state
                    ' changed.
                    If mCurrentGauge.mRowState <> DataRowState.Unchanged Then
                        _DA.updateAndCallLink(mCurrentGauge, Nothing)
                        MyHub.mBase.mAppLog.addUserLog(Of Entity.TM_Gauge_Config)(EMLogType.Update, MyHub.mModuleMain.getExtendKey, "修改了仪表记录" & mCurrentGauge.fMeterAddress & "更多参数", mCurrentGauge)
                    End If
                    checkControl()
                End If
            End With
        End If
    End Sub
    Private Sub xButtonModify_Click(sender As Object, e As EventArgs) Handles xButtonModify.Click
        modifyGauge()
    End Sub
    ''' <summary>
    ''' Discards in-memory edits after a rejected modify. This happens only for rows still marked
    ''' Unchanged: the row is re-read from the store by fGID, relinked, swapped into _gaugeList in
    ''' place of the old object, and the tree is rebuilt.
    ''' </summary>
    Private Sub reloadGauge(ByVal pGauge As DalnoLix.Entity.TM_Gauge_Config)
        If pGauge.mRowState = DataRowState.Unchanged Then
            _DA.mCondition.fGID = pGauge.fGID
            pGauge = _DA.mFunctions.getOneByKey("")
            pGauge.linkCommunication(_CommDA.mCommunicationList)
            Dim pOldGauge As DalnoLix.Entity.TM_Gauge_Config = _gaugeList.Find(Function(p) p.fGID = pGauge.fGID)
            If pOldGauge IsNot Nothing Then
                _gaugeList.Remove(pOldGauge)
            End If
            _gaugeList.Add(pGauge)
            showTree()
        End If
    End Sub
    ''' <summary>
    ''' The dialog edits the selected object in place, so validation skips the gauge itself by fGID.
    ''' It then applies the same two duplicate rules as addRow, and any conflict restores stored
    ''' values via reloadGauge.
    ''' </summary>
    Private Sub modifyGauge()
        If mCurrentGauge Is Nothing Then
            MsgBox("请选择要修改的行。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        Else
            Dim pGauge As DalnoLix.Entity.TM_Gauge_Config = mCurrentGauge
            Dim f As New DlgMeterConfigModify
            f.setData(pGauge, _usedCommunicationList)
            Try
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    For Each pOldGauge As DalnoLix.Entity.TM_Gauge_Config In _gaugeList
                        If pOldGauge.fGID <> pGauge.fGID Then
                            If pOldGauge.fCommGID = pGauge.fCommGID AndAlso pOldGauge.fMeterAddress = pGauge.fMeterAddress Then
                                MsgBox("当前通讯模块下仪表地址" & pGauge.fMeterAddress.ToString & "已存在。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                                reloadGauge(pGauge)
                                Exit Sub
                            ElseIf pOldGauge.fGaugeDuty = pGauge.fGaugeDuty AndAlso pOldGauge.fTankGID = pGauge.fTankGID Then
                                MsgBox("同一个罐相同职责仪表只能有一个。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                                reloadGauge(pGauge)
                                Exit Sub
                            End If
                        End If
                    Next
                    ' An empty name is filled from the duty description and the address; a duty
                    ' described as "Level" with address 3 becomes "Level_3".
                    If String.IsNullOrEmpty(pGauge.fGaugeName) Then
                        pGauge.fGaugeName = DalnoLix.Entity.EnumProvider.getValueDescription(pGauge.fGaugeDuty) & "_" & pGauge.fMeterAddress
                    End If
                    ' The channel may have changed in the dialog, so the link is rebuilt from the
                    ' loaded channel list before the update is written.
                    pGauge.setUpdate(False)
                    pGauge.linkCommunication(_CommDA.mCommunicationList)
                    _DA.updateAndCallLink(pGauge, Nothing)
                    MyHub.mBase.mAppLog.addUserLog(Of Entity.TM_Gauge_Config)(EMLogType.Update, MyHub.mModuleMain.getExtendKey, "修改了仪表记录" & pGauge.fMeterAddress, pGauge)
                    showTree()
                    _Change = True
                End If
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError("MeterConfig.Update", ex)
                MsgBox("无法修改仪表记录。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Finally
                f.Close()
            End Try
            checkControl()
        End If
    End Sub
    ''' <summary>
    ''' Searches the whole tree by node name. Because gauge nodes are named by fGID this normally
    ''' finds one node, which is selected, shown in the single view and scrolled into view.
    ''' </summary>
    Private Sub expandGaugeFromTree(pName As String)
        Dim pAry() As TreeNode = xTreeView1.Nodes.Find(pName, True)
        If pAry IsNot Nothing AndAlso pAry.Length > 0 Then
            For Each pNode As TreeNode In pAry
                xTreeView1.SelectedNode = pNode
                showSingle(pNode)
                pNode.EnsureVisible()
            Next
        End If
    End Sub
    ''' <summary>
    ''' The gauge leaves the in-memory list first. The store delete, log entry, selection clear and
    ''' node removal happen only for rows in the Modified or Unchanged state. _Change is set for
    ''' every confirmed delete that does not throw.
    ''' </summary>
    Private Sub xButtonDelete_Click(sender As Object, e As EventArgs) Handles xButtonDelete.Click
        If mCurrentGauge Is Nothing Then

            MsgBox("请选择要删除的行", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        Else
            Dim pGauge As DalnoLix.Entity.TM_Gauge_Config = mCurrentGauge
            Dim pNo As MsgBoxResult = MsgBox("确定要删除仪表" & pGauge.fMeterAddress & "吗?", MsgBoxStyle.YesNo, MyHub.mBase.appTitle)
            If pNo = MsgBoxResult.No Then
            Else
                Try
                    _gaugeList.Remove(pGauge)
                    If pGauge.mRowState = DataRowState.Modified OrElse pGauge.mRowState = DataRowState.Unchanged Then
                        _DA.deleteAndCallLink(pGauge, Nothing)
                        MyHub.mBase.mAppLog.addUserLog(Of TM_Gauge_Config)(EMLogType.Remove, MyHub.mModuleMain.getExtendKey, "删除了仪表记录" & pGauge.fMeterAddress, pGauge)
                        _CurrentGauge = Nothing
                        deleteGaugeFromTree(pGauge.fGID)
                    End If
                    _Change = True
                Catch ex As Exception
                    MyHub.mBase.mDebugLog.writerError("MeterConfig.Delete", ex)
                    MsgBox("无法删除仪表记录。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                End Try
                checkControl()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Removes every node named by the GID at any depth, then refreshView rebinds the grid for
    ''' whatever node is now selected.
    ''' </summary>
    Private Sub deleteGaugeFromTree(fGID As Guid)
        Dim pAry() As TreeNode = xTreeView1.Nodes.Find(fGID.ToString, True)
        If pAry IsNot Nothing AndAlso pAry.Length > 0 Then
            For Each pNode As TreeNode In pAry
                pNode.Remove()
            Next
        End If
        refreshView()
    End Sub
    ''' <summary>
    ''' Copying needs a selected gauge as the source; _Change is set only when the copy reports
    ''' success.
    ''' </summary>
    Private Sub xAddCopy_Click(sender As Object, e As EventArgs) Handles xAddCopy.Click
        If mCurrentGauge Is Nothing Then
            MsgBox("请选择要复制的记录。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        Else
            Dim pResult As SuccessFailResult = addCopyRow(mCurrentGauge)
            If pResult.mResult = EMSuccessFail.resultSuccess Then
                _Change = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only gauge nodes at level 2 react. modifyGauge acts on _CurrentGauge, which selecting this
    ''' node already set through refreshView and showSingle.
    ''' </summary>
    Private Sub xTreeView1_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles xTreeView1.NodeMouseDoubleClick
        If e.Node.Level = 0 Then

        ElseIf e.Node.Level = 1 Then

        ElseIf e.Node.Level = 2 Then
            modifyGauge()
        End If
    End Sub
    Private Sub showGrid()
        xSingleView1.Visible = False
        xGridView1.Visible = True
        xGridView1.Dock = DockStyle.Fill
    End Sub
    ''' <summary>
    ''' Only nodes with a Tag are shown. Gauge nodes carry their TM_Gauge_Config there, which
    ''' becomes the current gauge and replaces the grid with the single-record view.
    ''' </summary>
    Private Sub showSingle(ByVal pNode As TreeNode)
        If pNode.Tag IsNot Nothing Then
            _CurrentGauge = pNode.Tag
            xSingleView1.setRow(_CurrentGauge)
            xGridView1.Visible = False
            xSingleView1.Visible = True
            xSingleView1.Dock = DockStyle.Fill

        End If
    End Sub
    ''' <summary>
    ''' The sender is the row's gauge object. The code selects that gauge's node in the tree, and
    ''' because setting SelectedNode raises AfterSelect, refreshView then switches to the single
    ''' view for that gauge.
    ''' </summary>
    Private Sub xGridView1_changed(sender As Object, e As EventArgs) Handles xGridView1.changed
        If DesignMode Then
        Else
            If sender IsNot Nothing Then
                _CurrentGauge = sender
                Dim pAry() As TreeNode = xTreeView1.Nodes.Find(_CurrentGauge.fGID.ToString, True)
                If pAry IsNot Nothing AndAlso pAry.Length > 0 Then
                    xTreeView1.SelectedNode = pAry(0)
                    xTreeView1.SelectedNode.Expand()
                    xTreeView1.SelectedNode.EnsureVisible()
                End If
                checkControl()
            End If
        End If
    End Sub

    Private Sub xTreeView1_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles xTreeView1.AfterSelect
        refreshView()
    End Sub
    ''' <summary>
    ''' Falls back to the tree's TopNode when nothing is selected. The root shows all gauges. The
    ''' unlinked node shows gauges with no linked communication object or an empty channel GID. A
    ''' channel node shows gauges whose fCommGID string equals the node name.
    ''' </summary>
    Private Sub refreshView()
        Dim pNode As TreeNode
        If xTreeView1.SelectedNode Is Nothing Then
            pNode = xTreeView1.TopNode
        Else
            pNode = xTreeView1.SelectedNode
        End If
        If pNode.Level = 0 Then
            _CurrentGauge = Nothing
            xGridView1.setDataSource(_gaugeList)
            showGrid()

        ElseIf pNode.Level = 1 Then
            _CurrentGauge = Nothing
            If pNode.Equals(_NoConnectNode) Then
                xGridView1.setDataSource((From p In _gaugeList Where p.mCommunicationConfig Is Nothing OrElse p.fCommGID = Guid.Empty).ToList)
                showGrid()
            Else
                Dim pList As New List(Of Entity.TM_Gauge_Config)
                For Each pGauge As Entity.TM_Gauge_Config In _gaugeList
                    If pGauge.fCommGID.ToString() = pNode.Name Then
                        pList.Add(pGauge)
                    End If
                Next
                xGridView1.setDataSource(pList)
            End If
            showGrid()
        ElseIf pNode.Level = 2 Then
            showSingle(pNode)
        End If

        checkControl()
    End Sub

    ''' <summary>
    ''' Opens the range and overtime dialog for the current gauge, identified by its fGID with
    ''' object type gauge. Only OK logs the change and sets _Change; errors are logged and shown,
    ''' and the dialog is closed either way.
    ''' </summary>
    Private Sub xRangAndOvertimeConfig_Click(sender As Object, e As EventArgs) Handles xRangAndOvertimeConfig.Click
        If _CurrentGauge Is Nothing Then
            MsgBox("请选择对应的仪表记录.", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        Else
            Dim f As New FMRangeAndOverTime
            Try
                f.mObjectGID = _CurrentGauge.fGID
                f.mObjectType = DalnoLix.Entity.EMObjectType.gauge
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    MyHub.mBase.mAppLog.addUserLog(EMLogType.Update, MyHub.mModuleMain.getExtendKey, "修改了仪表" & _CurrentGauge.fMeterAddress & "范围和超时设定")
                    _Change = True
                End If
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError("FrmMeterConfig.xRangAndOvertimeConfig_Click", ex)
                MsgBox("配置范围和超时设定出错。" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Finally
                f.Close()
            End Try
            checkControl()
        End If
    End Sub
End Class

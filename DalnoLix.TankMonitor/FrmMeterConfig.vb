' Maintains the TankMonitor gauge (meter) records through a three-level tree (all, communication
' channel, gauge), a grid and a single-record view. On load, the channels and their serial or
' Ethernet ports are read and linked first. Gauges are then read and linked to those channels, and
' the tree is built from both, so loadComm must run before loadGaugeBase and showTree. Add, Copy,
' Modify, More and Delete edit records through dialogs, check them against the in-memory
' _gaugeList, submit them and rebuild the tree. _CurrentGauge, set by tree or grid selection, is
' the record Copy, Modify, More and Delete act on. _Change records whether anything was saved, so
' that closing the form can ask for a module restart.
Imports Lorvinix.DBProxy

Public Class FrmMeterConfig
    ''' <summary>
    ''' Set to True after a saved add or delete, a confirmed modify, or a parameter dialog that
    ''' reports a change; it is read only when the form closes.
    ''' </summary>
    Private _Change As Boolean = False
    ''' <summary>
    ''' The gauge the selection-based buttons act on; it is set by a level-2 tree node or a grid
    ''' row, and cleared when the root or a channel node is selected.
    ''' </summary>
    Private _CurrentGauge As TM_Gauge2
    Public ReadOnly Property mCurrentGauge() As TM_Gauge2
        Get
            Return _CurrentGauge
        End Get
    End Property

    ''' <summary>
    ''' Delete, Modify and More need a selected gauge, so their state follows whether _CurrentGauge
    ''' is set; each button then goes through mBase.setControlEnable after this selection rule.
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
        mBase.setControlEnable(xButtonAdd)
        mBase.setControlEnable(xButtonModify)
        mBase.setControlEnable(xButtonDelete)
        mBase.setControlEnable(xButtonMore)
    End Sub
    ''' <summary>
    ''' Closing the form asks for a TankMonitor restart only when something was saved or configured.
    ''' </summary>
    Private Sub FrmMeterConfig_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If _Change Then
            mBase.mGlobalEvent.raiseRestartQuestion(ExtendModuleEnum.TankMonitor, "")
        End If
    End Sub

    Private Sub FrmMeterConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters: gauges link to _communicationList, and showTree needs both lists and
        ' fills _usedCommunicationList for the edit dialogs.
        loadComm()
        loadGaugeBase()
        showTree()
        Me.xGridView1.setDataSource(_gaugeList)
        checkControl()
    End Sub

    ''' <summary>
    ''' Root node (level 0) named "all"; channels are its children (level 1) and gauges are their
    ''' children (level 2). AfterSelect and the double-click handler branch on these levels.
    ''' </summary>
    Private _topNode As TreeNode
    Private Sub showTree()
        ' The whole tree is rebuilt from the lists each time, so a record change is shown by
        ' calling this after the list is updated.
        If _topNode IsNot Nothing Then
            _topNode.Nodes.Clear()
        End If
        Me.xTreeView1.Nodes.Clear()
        _topNode = New TreeNode
        _topNode.Name = "all"
        _topNode.Text = "所有"
        _topNode.SelectedImageKey = "ALL"
        _topNode.ImageKey = "ALL"
        Me.xTreeView1.Nodes.Add(_topNode)

        showComm()
        showGauge()
        Me.xTreeView1.ExpandAll()
    End Sub
#Region "通讯"
    ''' <summary>
    ''' _communicationList holds every channel of this module; _usedCommunicationList holds only
    ''' those given a tree node, and it is the list offered in the edit dialog.
    ''' </summary>
    Private _communicationList As List(Of DalnoLix.Entity.Config_Communication)
    Private _usedCommunicationList As List(Of DalnoLix.Entity.Config_Communication)
    Private _serialPortList As List(Of DalnoLix.Entity.Config_SerialPort)
    Private _tcpipPortList As List(Of DalnoLix.Entity.Config_EthernetPort)
    Private Sub loadComm()
        Dim xDA1 As New Config_CommunicationDA
        ' Each of the three queries is limited to rows whose fModule is TankMonitor.
        xDA1.mDBAgent.addConditionB("fModule", TankMonitor.ExtendModuleEnum.TankMonitor, CompareType.equal, LogicType.and, "")
        _communicationList = xDA1.mFunctions.getListByCondition()

        Dim xDA2 As New Config_SerialPortDA
        xDA2.mDBAgent.addConditionB("fModule", TankMonitor.ExtendModuleEnum.TankMonitor, CompareType.equal, LogicType.and, "")
        _serialPortList = xDA2.mFunctions.getListByCondition

        Dim xDA3 As New Config_EthernetPortDA
        xDA3.mDBAgent.addConditionB("fModule", TankMonitor.ExtendModuleEnum.TankMonitor, CompareType.equal, LogicType.and, "")
        _tcpipPortList = xDA3.mFunctions.getListByCondition

        ' Each channel is linked to a port from the list of its media type: serial channels to
        ' serial ports, all others to Ethernet ports.
        For Each xBase In _communicationList
            If xBase.fMediaType = DalnoLix.Entity.EMMediaType.serialPort Then
                xBase.linkSerialPort(_serialPortList)
            Else
                xBase.linkTcpipPort(_tcpipPortList)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Adds one level-1 node per channel that has a linked port, keyed by the channel GID string so
    ''' that getCOMNode and AfterSelect can match gauges by fCommGID. Channels without a port, and
    ''' serial channels whose port is an assistant port, get no node and are left out of
    ''' _usedCommunicationList. Example text for channel C1 on serial port COM3 at CIU address 5:
    ''' "C1-&gt;COM3-&lt;protocol text&gt;(CIU:5)".
    ''' </summary>
    Private Sub showComm()
        If _topNode Is Nothing Then
            Exit Sub
        End If

        _usedCommunicationList = New List(Of DalnoLix.Entity.Config_Communication)
        If _communicationList IsNot Nothing AndAlso _communicationList.Count > 0 Then
            For Each xComm In _communicationList
                If xComm.mContextPort IsNot Nothing Then
                    Dim xNode As New TreeNode
                    xNode.Name = xComm.mGID.ToString
                    xNode.Text = xComm.fName
                    xNode.Text += "->"
                    If TypeOf xComm.mContextPort Is DalnoLix.Entity.Config_SerialPort Then
                        Dim xPort As DalnoLix.Entity.Config_SerialPort = xComm.mContextPort
                        If xPort.fIsAssistant Then
                            Continue For
                        End If
                        xNode.Text += xPort.fSerialPort + "-" + TMEnumProvider.getProtocolTypeText(xPort.fProtocolType) + "(CIU:" + CStr(xPort.fCIUAddress) + ")"
                    ElseIf TypeOf xComm.mContextPort Is DalnoLix.Entity.Config_EthernetPort Then
                        Dim xTcpipPort As DalnoLix.Entity.Config_EthernetPort = xComm.mContextPort
                        xNode.Text += xTcpipPort.fRemoteIP.ToString + ":" + CStr(xTcpipPort.fRemotePort) + "-" + TMEnumProvider.getProtocolTypeText(xTcpipPort.fProtocolType)
                    End If
                    xNode.Tag = xComm
                    xNode.SelectedImageKey = "COM"
                    xNode.ImageKey = "COM"
                    _topNode.Nodes.Add(xNode)
                    _usedCommunicationList.Add(xComm)
                End If
            Next
        End If
    End Sub

#End Region

#Region "GaugeLoad"
    Private _gaugeList As List(Of TM_Gauge2)
    ''' <summary>
    ''' Reads every gauge row with no module filter and links each one to its channel in
    ''' _communicationList, which must already be loaded.
    ''' </summary>
    Private Sub loadGaugeBase()
        Dim xDA As New TM_Gauge2DA
        _gaugeList = xDA.mFunctions.getList()
        If _gaugeList IsNot Nothing AndAlso _gaugeList.Count > 0 Then
            For Each xBase In _gaugeList
                xBase.linkCommunication(_communicationList)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Places each gauge under the node of its channel. A gauge with an empty fCommGID, or whose
    ''' channel has no node, is looked up under the key "NotConnected". If no node has that key, the
    ''' gauge gets no tree node but still appears in the grid. The method ends by switching to the
    ''' grid view.
    ''' </summary>
    Private Sub showGauge()
        If _gaugeList.Count > 0 Then
            For Each xGauge In _gaugeList
                Dim xCOMNode As TreeNode
                If xGauge.fCommGID = Guid.Empty Then
                    xCOMNode = _topNode.Nodes("NotConnected")
                Else
                    xCOMNode = getCOMNode(xGauge.fCommGID)
                End If
                If xCOMNode IsNot Nothing Then
                    Dim xNode As New TreeNode
                    xNode.Name = xGauge.mGID.ToString
                    ' Node text is the meter address plus the tank name; for example, address 3 on
                    ' tank T1 gives "3(Tank:T1)".
                    xNode.Text = CStr(xGauge.fMeterAddress) + "(Tank:" + mModuleMain.mTankFarm.getTankNameByGID(xGauge.fTankGID) + ")"
                    xNode.Tag = xGauge
                    xNode.SelectedImageKey = "Gauge"
                    xNode.ImageKey = "Gauge"
                    xCOMNode.Nodes.Add(xNode)
                End If
            Next
        End If
        showGrid()
    End Sub
    Private Function getCOMNode(ByVal pCOM As Guid) As TreeNode
        If _topNode.Nodes.ContainsKey(pCOM.ToString) Then
            Return _topNode.Nodes(pCOM.ToString)
        Else
            Return _topNode.Nodes("NotConnected")
        End If
    End Function
    ''' <summary>
    ''' Returns the channel GID string for a selected channel node, or for the parent of a selected
    ''' gauge node; for the root, no selection or an untagged node it returns an empty string.
    ''' </summary>
    Private Function getDefaultCOM() As String
        If Me.xTreeView1.SelectedNode Is Nothing Then
            Return String.Empty
        End If
        If Me.xTreeView1.SelectedNode.Level = 1 Then
            If Me.xTreeView1.SelectedNode.Tag Is Nothing Then
                Return String.Empty
            Else
                Return Me.xTreeView1.SelectedNode.Name
            End If
        ElseIf Me.xTreeView1.SelectedNode.Level = 2 Then
            If Me.xTreeView1.SelectedNode.Parent.Tag Is Nothing Then
                Return String.Empty
            Else
                Return Me.xTreeView1.SelectedNode.Parent.Name
            End If
        Else
            Return String.Empty
        End If
    End Function
#End Region

#Region "Add"
    Private Sub xButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonAdd.Click
        ' Detached marks a fresh record; addRow sets Added only once the dialog is confirmed.
        Dim xGauge As New TM_Gauge2
        xGauge.mRowState = DataRowState.Detached
        addRow(xGauge)
    End Sub
    ''' <summary>
    ''' Copies the source gauge's settings into a record with a new GID and opens the add dialog
    ''' with them prefilled. Because the source is in _gaugeList, the user must change the address
    ''' or channel to pass the duplicate check, and a main gauge must also change its tank or become
    ''' an assistant. Only when that add succeeds are the extended properties and, optionally, the
    ''' Modbus addresses copied.
    ''' </summary>
    Private Sub addCopyRow(ByVal pSourceBase As TM_Gauge2)
        Dim xNewBase As New TM_Gauge2
        xNewBase.fCycleCommand = pSourceBase.fCycleCommand
        xNewBase.fDensityMeasureType = pSourceBase.fDensityMeasureType
        xNewBase.fPressMeasureType = pSourceBase.fPressMeasureType
        xNewBase.fTemMeasureType = pSourceBase.fTemMeasureType
        xNewBase.mGID = Guid.NewGuid
        xNewBase.fIsAssistant = pSourceBase.fIsAssistant
        xNewBase.fGaugeType = pSourceBase.fGaugeType
        xNewBase.mRemark = pSourceBase.mRemark
        xNewBase.fState = pSourceBase.fState
        xNewBase.fTankGID = pSourceBase.fTankGID
        xNewBase.fCommGID = pSourceBase.fCommGID
        xNewBase.fMeterAddress = pSourceBase.fMeterAddress
        xNewBase.mLastTime = DateTime.Now
        xNewBase.mLastUser = mBase.mUserName
        xNewBase.mRowState = DataRowState.Added
        If addRow(xNewBase) Then
            ' Extended properties are loaded by the source GID and saved as a copy under the new
            ' GID.
            Dim xSourceExtend As New GaugeExtendProperty(pSourceBase.mGID)
            xSourceExtend.load()
            Dim xNewExtend = xSourceExtend.copyTo(xNewBase.mGID)
            xNewExtend.save()
            If xNewBase.mCommunication IsNot Nothing AndAlso xNewBase.mCommunication.mContextPort IsNot Nothing Then
                Dim xProtocolType As DalnoLix.Entity.EnumProtocolType = xNewBase.mCommunication.mContextPort.fProtocolType
                ' The address copy is offered only for Modbus RTU or Modbus TCP channels.
                If xProtocolType = DalnoLix.Entity.EnumProtocolType.modbus_RTU OrElse xProtocolType = DalnoLix.Entity.EnumProtocolType.modbus_TCP Then
                    If MsgBox("此设备通讯协议为Modbus类通讯,是否同时复制Modbus地址", MsgBoxStyle.YesNo, mBase.appTitle) = MsgBoxResult.Yes Then
                        copyModbusAddress(pSourceBase, xNewBase)
                    End If
                End If
            End If
            MsgBox("仪表复制完成", MsgBoxStyle.OkOnly, mBase.appTitle)
        End If
    End Sub
    Private _modbusConfig As List(Of ModbusItem)
    Private _modbusConfigDeleted As New List(Of ModbusItem)
    ''' <summary>
    ''' Reads the source's Modbus requests, takes the first returned item's address as the
    ''' reference, and lets the user choose a new start. Every copied address shifts by the same
    ''' offset: with reference 100 and a new start of 200, the offset is 100, so an item at 104
    ''' becomes 204. Copies get new GIDs, point at the new gauge and are submitted as Added;
    ''' cancelling the dialog copies nothing.
    ''' </summary>
    Private Sub copyModbusAddress(ByVal pSourceBase As TM_Gauge2, ByVal pNewBase As TM_Gauge2)
        Dim xDA As New TM_ModbusRequestDA
        xDA.mDBAgent.addConditionB("fObjectGID", pSourceBase.mGID, CompareType.equal, LogicType.or, "仪表GID")
        _modbusConfig = xDA.mFunctions.getList()
        If _modbusConfig IsNot Nothing AndAlso _modbusConfig.Count > 0 Then
            Dim xLowAddress As Integer = _modbusConfig(0).mValueAddress
            Dim xDlg As New DlgNewBeginIndex()
            xDlg.mIndex = xLowAddress
            If xDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim xOffset As Integer = xDlg.mIndex - xLowAddress

                Dim xList As New List(Of ModbusItem)
                For Each xOld In _modbusConfig
                    Dim xNew As ModbusItem = xOld.copy()
                    xNew.mValueAddress += xOffset
                    xNew.mGID = Guid.NewGuid
                    xNew.mObjGID = pNewBase.mGID
                    xNew.mLastUser = mBase.user.userName
                    xNew.mLastTime = DateTime.Now
                    xNew.mRowState = DataRowState.Added
                    xList.Add(xNew)
                Next
                xDA.submit(xList)
            End If

        End If
    End Sub
    Private Sub loadData()

    End Sub
    ''' <summary>
    ''' Opens the edit dialog on pGauge and, on OK, checks it against every gauge in _gaugeList
    ''' before saving. A gauge on the same channel with the same meter address is refused: if gauge
    ''' 3 on channel G1 is listed, a new gauge 3 on G1 fails while gauge 3 on G2 passes. Returns
    ''' True only when the record was submitted; cancel, a refused check or an exception all give
    ''' False.
    ''' </summary>
    Private Function addRow(ByVal pGauge As TM_Gauge2) As Boolean
        Dim xFm As New DlgMeterConfigModify
        xFm.setData(pGauge, _usedCommunicationList)
        Try
            If xFm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Set before the checks so the record is submitted as an insert; a refused record
                ' is never added to the list.
                pGauge.mRowState = DataRowState.Added
                For Each gauge As TM_Gauge2 In _gaugeList
                    If gauge.fCommGID = pGauge.fCommGID AndAlso gauge.fMeterAddress = pGauge.fMeterAddress Then
                        MsgBox("仪表地址重复,仪表地址" + pGauge.fMeterAddress.ToString + "已存在。", MsgBoxStyle.OkOnly, mBase.appTitle)
                        Return False
                    End If
                    ' A new main gauge is refused if any listed main gauge already points at the
                    ' same tank. An assistant gauge skips this check.
                    If gauge.fTankGID = pGauge.fTankGID AndAlso (Not pGauge.fIsAssistant) AndAlso (Not gauge.fIsAssistant) Then
                        MsgBox("同一个罐只能有一个主计量仪表。", MsgBoxStyle.OkOnly, mBase.appTitle)
                        Return False
                    End If
                Next
                ' Added to the list before the tree is rebuilt, because showTree draws from
                ' _gaugeList.
                _gaugeList.Add(pGauge)
                pGauge.linkCommunication(_communicationList)

                Dim xDA As New TM_Gauge2DA()
                xDA.submit(pGauge)

                showTree()

                ' Selects the new gauge's node so the single view shows it.
                expandGaugeFromTree(pGauge.mGID.ToString)
                _Change = True
                Return True
            End If
        Catch ex As Exception
            mBase.mDebugLog.writerError("MeterConfig.Add", ex)
            MsgBox("无法添加仪表记录。" + ex.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
        Finally
            xFm.Close()
            checkControl()
        End Try
        Return False
    End Function
#End Region

#Region "Modify"
    ''' <summary>
    ''' Opens the protocol-specific parameter dialog: Enraf GPU or GPU UDP channels use
    ''' EnrafGaugeParameterConfig, and Modbus RTU or TCP channels use ModbusGaugeParameterConfig. A
    ''' gauge without a linked channel or port gets neither a dialog nor a message.
    ''' </summary>
    Private Sub xButtonMore_Click(sender As Object, e As EventArgs) Handles xButtonMore.Click

        If mCurrentGauge Is Nothing Then
            MsgBox("请选择要设置的行。", MsgBoxStyle.OkOnly, mBase.appTitle)
            Exit Sub
        End If
        Dim xEntity = mCurrentGauge
        If xEntity.mCommunication IsNot Nothing AndAlso xEntity.mCommunication.mContextPort IsNot Nothing Then
            Dim xProtocolType As DalnoLix.Entity.EnumProtocolType = xEntity.mCommunication.mContextPort.fProtocolType
            If xProtocolType = DalnoLix.Entity.EnumProtocolType.enraf_GPU OrElse xProtocolType = DalnoLix.Entity.EnumProtocolType.gpu_UDP Then
                ' config sits on the left of OrElse so it always runs, while a True from an
                ' earlier call is kept.
                _Change = EnrafGaugeParameterConfig.config(xEntity) OrElse _Change
            ElseIf xProtocolType = DalnoLix.Entity.EnumProtocolType.modbus_RTU OrElse xProtocolType = DalnoLix.Entity.EnumProtocolType.modbus_TCP Then
                _Change = ModbusGaugeParameterConfig.config(xEntity) OrElse _Change
            Else
                MsgBox("此设备没有可配置的参数项", MsgBoxStyle.OkOnly, mBase.appTitle)
                Exit Sub
            End If
            ' Submits only when the parameter dialog left the row state changed.
            If xEntity.mRowState <> DataRowState.Unchanged Then
                Dim xDA As New TM_Gauge2DA
                xDA.submit(xEntity)
            End If
            checkControl()
        End If
    End Sub
    Private Sub xButtonModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonModify.Click
        modifyGauge()
    End Sub
    ''' <summary>
    ''' Discards edits the dialog made in place by reading the stored row again by GID, replacing
    ''' the list entry with that GID, and rebuilding the tree. Rows that are not Unchanged, such as
    ''' unsaved Added ones, are left as they are.
    ''' </summary>
    Private Sub reloadGauge(ByVal pGauge As TM_Gauge2)
        If pGauge.mRowState <> DataRowState.Unchanged Then
            Exit Sub
        End If
        Dim xDA As New TM_Gauge2DA
        xDA.mDBAgent.addCondition("fGID", pGauge.mGID, CompareType.equal, "")
        ' Reassigning the parameter does not change the caller's variable; the fresh object
        ' reaches the UI only through _gaugeList.
        pGauge = xDA.mFunctions.getOneByCondition
        pGauge.linkCommunication(_communicationList)
        Dim xFinder As New TM_Gauge2Find(pGauge.mGID)
        Dim xExsitGauge As TM_Gauge2 = _gaugeList.Find(AddressOf xFinder.findByGID)
        If xExsitGauge IsNot Nothing Then
            _gaugeList.Remove(xExsitGauge)
        End If
        _gaugeList.Add(pGauge)
        showTree()
    End Sub
    ''' <summary>
    ''' The dialog edits the selected gauge object in place. The same duplicate and main-gauge
    ''' checks as in addRow run, skipping the gauge itself by GID, and a refused edit is rolled back
    ''' through reloadGauge.
    ''' </summary>
    Private Sub modifyGauge()
        If mCurrentGauge Is Nothing Then
            MsgBox("请选择要修改的行。", MsgBoxStyle.OkOnly, mBase.appTitle)
            Exit Sub
        End If
        Dim xEntity = mCurrentGauge
        Dim xFm As New DlgMeterConfigModify
        xFm.setData(xEntity, _usedCommunicationList)
        Try
            If xFm.ShowDialog() = Windows.Forms.DialogResult.OK Then

                For Each xGauge In _gaugeList
                    If xGauge.mGID = xEntity.mGID Then
                        Continue For
                    End If
                    If xGauge.fCommGID = xEntity.fCommGID AndAlso xGauge.fMeterAddress = xEntity.fMeterAddress Then
                        MsgBox("当前通讯模块下仪表地址" + xEntity.fMeterAddress.ToString + "已存在。", MsgBoxStyle.OkOnly, mBase.appTitle)
                        reloadGauge(xEntity)
                        Exit Sub
                    End If
                    If xGauge.fTankGID = xEntity.fTankGID AndAlso (Not xEntity.fIsAssistant) AndAlso (Not xGauge.fIsAssistant) Then
                        MsgBox("同一个罐只能有一个主计量仪表。", MsgBoxStyle.OkOnly, mBase.appTitle)
                        reloadGauge(xEntity)
                        Exit Sub
                    End If
                Next
                ' An unsaved Added row stays Added so that submit still inserts it.
                If xEntity.mRowState = DataRowState.Unchanged Then
                    xEntity.mRowState = DataRowState.Modified
                End If
                xEntity.linkCommunication(_communicationList)
                Dim xDA As New TM_Gauge2DA()
                xDA.submit(xEntity)
                mBase.mAppLog.writeLog("修改了仪表记录" + CStr(xEntity.fMeterAddress), ExtendModuleEnum.TankMonitor)
                showTree()
                _Change = True
            End If
        Catch ex As Exception
            mBase.mDebugLog.writerError("MeterConfig.Update", ex)
            MsgBox("无法修改仪表记录。", MsgBoxStyle.OkOnly, mBase.appTitle)
        Finally
            xFm.Close()
        End Try
        checkControl()
    End Sub
    ''' <summary>
    ''' Finds nodes by name across all levels. Each node found is selected, shown in the single view
    ''' and scrolled into view, and the last one found stays selected.
    ''' </summary>
    Private Sub expandGaugeFromTree(ByVal pName As String)
        Dim xNodes() As TreeNode = xTreeView1.Nodes.Find(pName, True)
        If xNodes Is Nothing OrElse xNodes.Length = 0 Then Exit Sub
        For Each xNode In xNodes
            xTreeView1.SelectedNode = xNode
            showSingle(xNode)
            xNode.EnsureVisible()
        Next
    End Sub
#End Region
#Region "Delete"
    ''' <summary>
    ''' Removes the gauge from the list first. Only rows already stored (Unchanged or Modified) are
    ''' deleted from the database along with their Modbus request rows, removed from the tree and
    ''' cleared from the selection.
    ''' </summary>
    Private Sub xButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonDelete.Click
        If mCurrentGauge Is Nothing Then
            MsgBox("请选择要删除的行", MsgBoxStyle.OkOnly, mBase.appTitle)
            Exit Sub
        End If
        Dim xEntity = mCurrentGauge
        Dim xResult As MsgBoxResult = MsgBox("确定要删除仪表" + CStr(xEntity.fMeterAddress) + "吗?", MsgBoxStyle.YesNo, mBase.appTitle)
        If xResult = MsgBoxResult.No Then
            Exit Sub
        End If
        Try
            _gaugeList.Remove(xEntity)
            If xEntity.mRowState = DataRowState.Modified OrElse xEntity.mRowState = DataRowState.Unchanged Then
                Using xDA As New TM_Gauge2DA
                    xEntity.mRowState = DataRowState.Deleted
                    xDA.submit(xEntity)
                    ' _CurrentGauge still refers to the deleted entity here; it is cleared below.
                    mBase.mAppLog.writeLog("删除了仪表记录" + CStr(_CurrentGauge.fMeterAddress), ExtendModuleEnum.TankMonitor)
                End Using
                Using xModbusDA As New TM_ModbusRequestDA
                    xModbusDA.deleteObject(xEntity.mGID)
                End Using
                deleteGaugeFromTree(xEntity.mGID)
                _CurrentGauge = Nothing
            End If
            _Change = True
        Catch ex As Exception
            mBase.mDebugLog.writerError("MeterConfig.Delete", ex)
            MsgBox("无法删除仪表记录。", MsgBoxStyle.OkOnly, mBase.appTitle)
        End Try
        checkControl()
    End Sub
    ''' <summary>
    ''' Before removing a node, picks where focus goes: the next sibling, else the previous one,
    ''' else the parent. A gauge neighbour is shown in the single view; a channel or root node is
    ''' selected instead, which through AfterSelect shows the grid for it.
    ''' </summary>
    Private Sub deleteGaugeFromTree(ByVal fGID As Guid)
        Dim xNodes() As TreeNode = xTreeView1.Nodes.Find(fGID.ToString, True)
        If xNodes Is Nothing OrElse xNodes.Length = 0 Then Exit Sub
        For Each xNode In xNodes
            Dim xFotusNode As TreeNode = xNode.NextNode
            If xFotusNode Is Nothing Then
                xFotusNode = xNode.PrevNode
            End If
            If xFotusNode Is Nothing Then
                xFotusNode = xNode.Parent
            End If
            If xFotusNode Is Nothing Then
                Exit Sub
            End If
            xNode.Remove()
            If xFotusNode.Level = 2 Then
                showSingle(xFotusNode)
            Else
                xTreeView1.SelectedNode = xFotusNode
                xTreeView1.SelectedNode.Expand()
                xTreeView1.SelectedNode.EnsureVisible()
            End If
        Next
    End Sub

    Private Sub xAddCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xAddCopy.Click
        If mCurrentGauge Is Nothing Then
            MsgBox("请选择要复制的记录。", MsgBoxStyle.OkOnly, mBase.appTitle)
            Exit Sub
        End If
        Me.addCopyRow(mCurrentGauge)
    End Sub

#End Region

    ''' <summary>
    ''' Only a gauge node opens the modify dialog, which acts on the _CurrentGauge set by
    ''' AfterSelect for that node.
    ''' </summary>
    Private Sub xTreeView1_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles xTreeView1.NodeMouseDoubleClick
        If e.Node.Level = 0 Then
        ElseIf e.Node.Level = 1 Then
        ElseIf e.Node.Level = 2 Then
            modifyGauge()
        End If
    End Sub

    ''' <summary>
    ''' The grid and the single view share one area; only one is visible and docked to fill at a
    ''' time.
    ''' </summary>
    Private Sub showGrid()
        xSingleView1.Visible = False
        xGridView1.Visible = True
        xGridView1.Dock = DockStyle.Fill
    End Sub
    ''' <summary>
    ''' Untagged nodes are ignored, so the current gauge and the view stay as they were.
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
    ''' sender is the gauge row the grid reports as current, and nothing happens for Nothing.
    ''' Setting SelectedNode raises AfterSelect when the node changes, which then shows that gauge
    ''' in the single view.
    ''' </summary>
    Private Sub xGridView1_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles xGridView1.changed
        If sender Is Nothing Then
            Exit Sub
        End If
        _CurrentGauge = sender
        Dim xFindNode() As TreeNode = Me.xTreeView1.Nodes.Find(_CurrentGauge.mGID.ToString, True)
        If xFindNode IsNot Nothing AndAlso xFindNode.Length > 0 Then
            Me.xTreeView1.SelectedNode = xFindNode(0)
            Me.xTreeView1.SelectedNode.Expand()
            Me.xTreeView1.SelectedNode.EnsureVisible()
        End If
        checkControl()
    End Sub

    ''' <summary>
    ''' The root lists all gauges; a channel node lists the gauges whose fCommGID string equals its
    ''' name; a gauge node opens the single view. Selecting the root or a channel clears
    ''' _CurrentGauge, which disables Delete, Modify and More.
    ''' </summary>
    Private Sub xTreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles xTreeView1.AfterSelect
        If e.Node.Level = 0 Then
            _CurrentGauge = Nothing
            xGridView1.setDataSource(_gaugeList)
            showGrid()
        ElseIf e.Node.Level = 1 Then
            _CurrentGauge = Nothing
            If e.Node.Tag Is Nothing Then
                xGridView1.setDataSource(Nothing)
            Else
                Dim xChildren As New List(Of TM_Gauge2)
                For Each xGauge In _gaugeList
                    If xGauge.fCommGID.ToString = e.Node.Name Then
                        xChildren.Add(xGauge)
                    End If
                Next
                xGridView1.setDataSource(xChildren)
            End If
            showGrid()
        ElseIf e.Node.Level = 2 Then
            showSingle(e.Node)
        End If
        checkControl()
    End Sub
End Class

' Lets a user browse, add, edit and delete the communication entries for one module, held in a
' Config_CommunicationDA list that is loaded when the form opens. Each entry becomes a checkable
' ButtonItem whose CommandParameter carries the entity. Clicking a button tears down the current
' editor user controls and builds the ones that match the entry's module and media type inside
' xPanelControl. Editor change events enable Apply once the editors report ready, and Apply pushes
' the editor values into the entity. Closing the form saves the whole list if loading finished,
' then disposes the editors.
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.ShareModuleV200.DataValidate
Imports DalnoLix.ShareModuleV201
Imports DevComponents.DotNetBar
Imports Newtonsoft.Json
Imports System.Windows.Forms.DataVisualization.Charting
Imports DalnoLix.Base

Public Class FMCommunicationConfig
    Inherits DevComponents.DotNetBar.Office2007Form


    ''' <summary>
    ''' Selects which entries loadAllCommData returns and is handed to FMAddCommunication, so it
    ''' should be set before the form loads.
    ''' </summary>
    Public mModule As ExtendModuleEnum
    ''' <summary>
    ''' Holds the loaded entry list. It is replaced on every loadData and set to Nothing in
    ''' disposeMe, which runs after FormClosing has saved.
    ''' </summary>
    Private _CommDA As Config_CommunicationDA
    ''' <summary>
    ''' Each editor field below is non-Nothing only while the selected entry uses that editor,
    ''' because removeAllUserControl clears all of them before a new set is built. checkReady and
    ''' xApply_Click rely on this to touch only the live editors.
    ''' </summary>
    Private xTcpipPort As UCModbusTcpClientConfig
    Private xSerialPortConfig As UCSerialPortConfig
    Private xMasterComm As UCPortBaseConfig
    Private xOpcConfig As UCOPCClientConnectInfo
    Private xCommPortConfig As UCCommPortConfig
    Private xModbusTcpConfig As UCModbusTcpServerConfig
    ''' <summary>
    ''' Starts as mUnknownResult and becomes mYesResult after any add, delete, apply or modify.
    ''' Nothing in this form sets it back, so callers can read it after the dialog closes.
    ''' </summary>
    Property mNeedRestart As YesNoResult = YesNoResult.mUnknownResult

    ''' <summary>
    ''' A new entry is kept only if its protocol extension can be created. On any other result the
    ''' dialog's entity is dropped without a message.
    ''' </summary>
    Private Sub xAdd_Click(sender As Object, e As EventArgs) Handles xAdd.Click
        Dim xFM As New FMAddCommunication
        xFM.mModule = Me.mModule
        If xFM.ShowDialog = Windows.Forms.DialogResult.OK Then
            If xFM.mConfig_Communication IsNot Nothing Then
                If TankProtocolFactory.newProtocolExtend(xFM.mConfig_Communication).mResult = EMSuccessFail.resultSuccess Then
                    Me._CommDA.mCommunicationList.Add(xFM.mConfig_Communication)
                    addItem(xFM.mConfig_Communication)
                    Me.mNeedRestart = YesNoResult.mYesResult
                End If
            End If
        End If
        xFM.Close()
    End Sub

    ''' <summary>
    ''' Builds one button per entry and keys its Name by mGID. All buttons share
    ''' xItemPanel_ItemClick, which reads the entity back from CommandParameter.
    ''' </summary>
    Private Sub addItem(ByVal p As Entity.Config_Communication)
        Dim xItem As New ButtonItem()
        xItem.Name = p.mGID.ToString()
        xItem.Text = p.fName
        xItem.ImageIndex = 0
        xItem.CommandParameter = p
        xItem.ButtonStyle = eButtonStyle.ImageAndText
        xItem.AutoCheckOnClick = True
        AddHandler xItem.Click, AddressOf xItemPanel_ItemClick
        xItem.Tooltip = p.mRemark
        Me.xItemPanel.Items.Add(xItem)

        ' Only the first button added selects itself. For example, loading three entries shows the
        ' first entry's editors, and the second and third adds leave the selection alone.
        If Me.xItemPanel.Items.Count = 1 Then
            xItemPanel_ItemClick(xItem, EventArgs.Empty)
        End If
        Me.xItemPanel.Refresh()
    End Sub

    ''' <summary>
    ''' Removes the entity from the list that saveData writes. It clears all editors but leaves the
    ''' button to the caller, so xDelete_Click removes the button itself.
    ''' </summary>
    Private Sub removeCommunication(ByVal p As Entity.Config_Communication)
        Me._CommDA.mCommunicationList.Remove(p)
        removeAllUserControl()
        Me.xItemPanel.Refresh()
    End Sub

    ''' <summary>
    ''' FormClosing runs before this handler, so saveData still has _CommDA when it runs, and only
    ''' then are the editors and _CommDA dropped.
    ''' </summary>
    Private Sub FMCommunicationConfig_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        disposeMe()
    End Sub

    Private Sub disposeMe()
        If xTcpipPort IsNot Nothing Then
            xTcpipPort.Dispose()
            Me.xTcpipPort = Nothing
        End If

        If Me.xSerialPortConfig IsNot Nothing Then
            Me.xSerialPortConfig.Dispose()
            Me.xSerialPortConfig = Nothing
        End If

        If Me.xMasterComm IsNot Nothing Then
            Me.xMasterComm.Dispose()
            Me.xMasterComm = Nothing
        End If

        If Me.xOpcConfig IsNot Nothing Then
            Me.xOpcConfig.Dispose()
            Me.xOpcConfig = Nothing
        End If
        If Me.xCommPortConfig IsNot Nothing Then
            Me.xCommPortConfig.Dispose()
            Me.xCommPortConfig = Nothing
        End If
        If Me.xModbusTcpConfig IsNot Nothing Then
            Me.xModbusTcpConfig.Dispose()
            Me.xModbusTcpConfig = Nothing
        End If
        Me._CommDA = Nothing
    End Sub

    Private Sub FMCommunicationConfig_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' _loaded becomes True only when loadData reaches its end. A form closed from loadData's
        ' error prompt therefore closes without writing the partly loaded list.
        If _loaded Then
            Me.saveData(True)
        End If
    End Sub

    Private Sub FMCommunicationConfig_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Clears any buttons left from the designer or an earlier load so that addItem's
        ' first-item check counts from zero.
        Me.xItemPanel.Items.Clear()
        Me.loadData()
    End Sub
    ''' <summary>
    ''' The selected entry's button, or Nothing when nothing is selected. Delete, Apply and Modify
    ''' all act on its CommandParameter.
    ''' </summary>
    Private _currentItem As ButtonItem

    Private Sub xDelete_Click(sender As Object, e As EventArgs) Handles xDelete.Click
        If Me._currentItem IsNot Nothing Then
            Dim xComm As DalnoLix.Entity.Config_Communication = _currentItem.CommandParameter
            Dim xReturn As MsgBoxResult = MsgBox("确定删除通讯配置项 " & xComm.fName & " 吗?", MsgBoxStyle.YesNo, Application.ProductName)
            ' Any answer other than No continues. With the YesNo style that means only Yes.
            If xReturn <> MsgBoxResult.No Then
                ' Refuses the delete while any gauge still refers to this entry's mGID. The early
                ' Return still disposes xDA through Using.
                Using xDA As New TM_Gauge_ConfigDA(False)
                    Dim xCount As Integer = xDA.getGaugeCountByCommGID(xComm.mGID)
                    If xCount > 0 Then
                        MsgBox("当前通讯模块还有" & xCount & "条配置的仪表数据,请清空仪表数据以后,再删除通讯模块", MsgBoxStyle.OkOnly, Application.ProductName)
                        Return
                    End If
                End Using
                Me.xItemPanel.Items.Remove(_currentItem) '删除视图数据
                removeCommunication(xComm) '删除存储数据
                Me.mNeedRestart = YesNoResult.mYesResult
                Me._currentItem = Nothing
                If Me.xItemPanel.Items.Count > 0 Then
                    ' Selects the last remaining button so that an editor stays shown. Its click
                    ' handler sets _currentItem again.
                    Me.xItemPanel.Items(Me.xItemPanel.Items.Count - 1).RaiseClick()
                End If
                ' With no buttons left, _currentItem stays Nothing and Delete is disabled.
                checkControl(Me, True)
            End If
        End If
    End Sub

    Public Sub saveData(pSaveToStorage As Boolean)
        Try
            ' Writes the whole entry list through the data access object. A failure is logged and
            ' shown but not rethrown, so closing the form still goes ahead.
            Me._CommDA.saveData()
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "FMCommunicationConfig.saveData")
            MsgBox(ex.Message, , Application.ProductName)
        End Try
    End Sub

    ''' <summary>
    ''' Delete is enabled exactly when an entry is selected.
    ''' </summary>
    Public Sub checkControl(ByVal sender As Object, pIsChange As Boolean)
        Me.xDelete.Enabled = False
        If Me._currentItem IsNot Nothing Then
            Me.xDelete.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Checks each live editor in a fixed order and returns the first result that is not OK.
    ''' Editors that report a YesNoResult are converted to HandleResult(Of String) so that callers
    ''' read one shape. If no editor is live, the result is OK.
    ''' </summary>
    Public Function checkReady() As HandleResult(Of String)
        If Me.xTcpipPort IsNot Nothing Then
            Dim xResult1 As HandleResult(Of String) = Me.xTcpipPort.checkReady
            If Not xResult1.mResult = EMHandleResult.handleOK Then
                Return xResult1
            End If
        End If
        If Me.xSerialPortConfig IsNot Nothing Then
            Dim xResult1 As HandleResult(Of String) = Me.xSerialPortConfig.checkReady(Me, False).toHandleResult.toHandleResult(Of String)
            If Not xResult1.mResult = EMHandleResult.handleOK Then
                Return xResult1
            End If
        End If
        If Me.xOpcConfig IsNot Nothing Then
            Dim xResult1 As HandleResult(Of String) = Me.xOpcConfig.checkReady
            If Not xResult1.mResult = EMHandleResult.handleOK Then
                Return xResult1
            End If
        End If

        If Me.xMasterComm IsNot Nothing Then
            Dim xResult1 As HandleResult(Of String) = Me.xMasterComm.checkReady
            If Not xResult1.mResult = EMHandleResult.handleOK Then
                Return xResult1
            End If
        End If
        If Me.xCommPortConfig IsNot Nothing Then
            Dim xResult1 As YesNoResult = Me.xCommPortConfig.checkReady(Me, False)
            If Not xResult1.mResult = EMYesNo.resultYes Then
                Return xResult1.toHandleResult(Of String)
            End If
        End If
        If Me.xModbusTcpConfig IsNot Nothing Then
            Dim xResult1 As YesNoResult = Me.xModbusTcpConfig.checkReady(Me, False)
            If Not xResult1.mResult = EMYesNo.resultYes Then
                Return xResult1.toHandleResult(Of String)
            End If
        End If

        Return New HandleResult(Of String)(EMHandleResult.handleOK)
    End Function

    ''' <summary>
    ''' Builds a fresh data access object and fills the list for mModule. An entry gets a button
    ''' only once its protocol extension exists: an existing one is taken, and on resultFail a new
    ''' one is created. Any other result leaves the entry without a button.
    ''' </summary>
    Public Sub loadData()
        ' A failing extension lookup is reported in xHelp and does not stop the loop, so later
        ' entries still load.
        Me._CommDA = New Config_CommunicationDA
        Me._CommDA.loadAllCommData(mModule)
        If Me._CommDA.mCommunicationList IsNot Nothing AndAlso Me._CommDA.mCommunicationList.Count > 0 Then
            For Each xItem As DalnoLix.Entity.Config_Communication In Me._CommDA.mCommunicationList
                Try
                    Dim xResult As SuccessFailResult(Of CommExtendBase) = TankProtocolFactory.getProtocolExtend(xItem)
                    If xResult.mResult = EMSuccessFail.resultSuccess Then
                        '初始化成功
                        Me.addItem(xItem)
                    ElseIf xResult.mResult = EMSuccessFail.resultFail Then
                        Dim xResult1 As SuccessFailResult = TankProtocolFactory.newProtocolExtend(xItem)
                        If xResult1.mResult = EMSuccessFail.resultSuccess Then
                            Me.addItem(xItem)
                        Else
                            showHelp(xResult1.mInfo, EMMessageStatus.mError)
                        End If
                    Else
                        showHelp(xResult.mInfo, EMMessageStatus.mError)
                    End If
                Catch ex As Exception
                    ' The prompt asks whether to delete the failing entry. Answering No closes the
                    ' form and exits before _loaded is set, which keeps FormClosing from saving.
                    If MsgBox(ex.Message & vbCrLf & "是否删除此条通讯配置?" & vbCrLf & "如不删除，将自动关闭本窗体，需要手工校正数据后，才能打开本配置窗体", MsgBoxStyle.YesNo, Application.ProductName) = MsgBoxResult.Yes Then
                        removeCommunication(xItem)
                    Else
                        Me.Close()
                        Exit Sub
                    End If
                End Try
            Next
        ElseIf Me._CommDA.mCommunicationList Is Nothing Then
            ' An empty list object lets xAdd_Click add to it even when storage returned none.
            Me._CommDA.mCommunicationList = New DBList(Of DalnoLix.Entity.Config_Communication)
        End If
        Me._loaded = True
    End Sub

    ''' <summary>
    ''' Warning, important and error messages show in red, and every other status shows in black.
    ''' </summary>
    Private Sub showHelp(ByVal pMessage As String, Optional ByVal pHelpStatus As EMMessageStatus = EMMessageStatus.mNormal)
        '检查自己需要提示的数据
        Me.xHelp.Text = pMessage
        Select Case pHelpStatus
            Case EMMessageStatus.mWarnning
                Me.xHelp.ForeColor = Color.Red
            Case EMMessageStatus.mImportant, EMMessageStatus.mError
                Me.xHelp.ForeColor = Color.Red
            Case Else
                Me.xHelp.ForeColor = Color.Black
        End Select
    End Sub

    Private _loaded As Boolean = False
    ''' <summary>
    ''' Exposes the flag that decides whether FormClosing saves. Setting it from outside changes
    ''' that behaviour.
    ''' </summary>
    Public Property mLoaded As Boolean
        Get
            Return _loaded
        End Get
        Set(value As Boolean)
            _loaded = value
        End Set
    End Property

    ''' <summary>
    ''' Sender must be a ButtonItem built by addItem, because CommandParameter is read as the
    ''' entity. Common and tankMonitor entries get client editors: serial, OPC over Ethernet, or TCP
    ''' client over Ethernet. Facade entries get Modbus RTU or TCP slave editors. A media type
    ''' matched by no branch builds no editor.
    ''' </summary>
    Private Sub xItemPanel_ItemClick(sender As Object, e As EventArgs)
        Me._currentItem = sender
        If Me._currentItem IsNot Nothing Then
            Me._currentItem.Checked = True
            Dim xComm As DalnoLix.Entity.Config_Communication = Me._currentItem.CommandParameter
            If xComm.fModule = ExtendModuleEnum.common OrElse xComm.fModule = ExtendModuleEnum.tankMonitor Then
                If xComm.fMediaType = DalnoLix.Entity.EMMediaType.mSerialPort Then
                    showSerialPort(xComm)
                ElseIf xComm.fMediaType = DalnoLix.Entity.EMMediaType.mEthernet Then
                    If xComm.fProtocolType = DalnoLix.Entity.EnumProtocolType.mOPC Then
                        showOPC(xComm)
                    Else
                        showTcpipPort(xComm)
                    End If
                End If
            ElseIf xComm.fModule = ExtendModuleEnum.tankMonitorFacade Then
                If xComm.fMediaType = DalnoLix.Entity.EMMediaType.mSerialPort Then
                    showSlaveModbusRTU(xComm)
                ElseIf xComm.fMediaType = DalnoLix.Entity.EMMediaType.mEthernet Then
                    showSlaveModbusTCP(xComm)
                End If
            End If
        End If
        ' Buttons use AutoCheckOnClick, so single selection is enforced here by unchecking every
        ' other button.
        For Each xItem As BaseItem In xItemPanel.Items
            If Not xItem.Equals(sender) Then
                If TypeOf xItem Is ButtonItem Then
                    CType(xItem, ButtonItem).Checked = False
                End If
            End If
        Next

        checkControl(sender, False)
    End Sub

    ''' <summary>
    ''' The serial editor sits beside the shared port editor from showMasterComm. It also receives
    ''' the whole entry list along with its own entity.
    ''' </summary>
    Private Sub showSerialPort(ByVal pComm As DalnoLix.Entity.Config_Communication)
        removeAllUserControl()
        If Me.xSerialPortConfig IsNot Nothing Then
            Me.xSerialPortConfig.Dispose()
            Me.xSerialPortConfig = Nothing
        End If
        showMasterComm(pComm)
        Me.xSerialPortConfig = New UCSerialPortConfig
        AddHandler xSerialPortConfig.eChanged, AddressOf xSerialPortConfig_changed
        ' Kept hidden while it is filled. The changed handlers only enable Apply for a visible
        ' editor, so events raised by run() during setup leave Apply as it was.
        Me.xSerialPortConfig.Visible = False
        xPanelControl.Controls.Add(Me.xSerialPortConfig)
        Me.xSerialPortConfig.mCommunication = pComm
        Me.xSerialPortConfig.mCommList = Me._CommDA.mCommunicationList
        Me.xSerialPortConfig.run()
        Me.xSerialPortConfig.Dock = DockStyle.Top
        Me.xSerialPortConfig.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the port editor shared by the serial, TCP client and OPC views. It reports through
    ''' xComm_changed and is loaded from the same entity as the editor that goes with it.
    ''' </summary>
    Private Sub showMasterComm(ByVal pComm As DalnoLix.Entity.Config_Communication)
        If Me.xMasterComm IsNot Nothing Then
            Me.xMasterComm.Dispose()
            Me.xMasterComm = Nothing
        End If
        Me.xMasterComm = New UCPortBaseConfig
        AddHandler Me.xMasterComm.changed, AddressOf xComm_changed
        Me.xMasterComm.Visible = False
        xPanelControl.Controls.Add(Me.xMasterComm)
        Me.xMasterComm.mCommunication = pComm
        Me.xMasterComm.loadData()
        Me.xMasterComm.Dock = DockStyle.Top
        Me.xMasterComm.Visible = True
    End Sub


    Private Sub showTcpipPort(ByVal pComm As DalnoLix.Entity.Config_Communication)
        removeAllUserControl()
        If Me.xTcpipPort IsNot Nothing Then
            Me.xTcpipPort.Dispose()
            Me.xTcpipPort = Nothing
        End If
        showMasterComm(pComm)
        Me.xTcpipPort = New UCModbusTcpClientConfig
        AddHandler Me.xTcpipPort.changed, AddressOf xTcpipPort_changed
        Me.xTcpipPort.Visible = False
        xPanelControl.Controls.Add(Me.xTcpipPort)
        Me.xTcpipPort.mCommunication = pComm
        ' The TCP client editor works on the entity's inner extension object, read as
        ' ModbusTcpClientExtend.
        Me.xTcpipPort.mport = pComm.getInnerExtendObject(Of Entity.ModbusTcpClientExtend)
        Me.xTcpipPort.loadData()
        Me.xTcpipPort.Dock = DockStyle.Top
        Me.xTcpipPort.Visible = True
    End Sub

    ''' <summary>
    ''' The slave views get no shared port editor. They are bound straight to the entity's mExtend.
    ''' </summary>
    Private Sub showSlaveModbusRTU(ByVal pComm As DalnoLix.Entity.Config_Communication)
        removeAllUserControl()
        xCommPortConfig = New UCCommPortConfig
        AddHandler xCommPortConfig.eChanged, AddressOf xCommPortConfig_changed
        Me.xCommPortConfig.Visible = False
        Me.xPanelControl.Controls.Add(Me.xCommPortConfig)
        Me.xCommPortConfig.Dock = DockStyle.Top
        Me.xCommPortConfig.mSerialPort = pComm.mExtend
        Me.xCommPortConfig.run()
        Me.xCommPortConfig.Visible = True
    End Sub

    Private Sub showSlaveModbusTCP(ByVal pComm As DalnoLix.Entity.Config_Communication)
        removeAllUserControl()
        xModbusTcpConfig = New UCModbusTcpServerConfig
        AddHandler xModbusTcpConfig.eChanged, AddressOf xModbusTcpConfig_changed
        Me.xModbusTcpConfig.Visible = False
        Me.xPanelControl.Controls.Add(Me.xModbusTcpConfig)
        Me.xModbusTcpConfig.Dock = DockStyle.Top
        ' Unlike the RTU slave editor, this one receives both the entity and its extension through
        ' one call.
        Me.xModbusTcpConfig.setConfig(pComm, pComm.mExtend)
        Me.xModbusTcpConfig.run()
        Me.xModbusTcpConfig.Visible = True
    End Sub

    ''' <summary>
    ''' Controls are copied into a list first because removing them while enumerating
    ''' xPanelControl.Controls would change the collection during the loop. The fields are then
    ''' cleared so that no later check or save reaches a disposed editor.
    ''' </summary>
    Private Sub removeAllUserControl()
        Dim xShouldDisposeList As New List(Of UserControl)
        For Each xControl As Control In xPanelControl.Controls
            If TypeOf xControl Is UserControl Then
                xShouldDisposeList.Add(xControl)
            End If
        Next

        If xShouldDisposeList.Count > 0 Then
            For Each xControl As UserControl In xShouldDisposeList
                xControl.Dispose()
                Me.xPanelControl.Controls.Remove(xControl)
            Next
        End If

        If Me.xOpcConfig IsNot Nothing Then
            Me.xOpcConfig.Dispose()
            Me.xOpcConfig = Nothing
        End If

        If Me.xTcpipPort IsNot Nothing Then
            Me.xTcpipPort.Dispose()
            Me.xTcpipPort = Nothing
        End If


        If Me.xSerialPortConfig IsNot Nothing Then
            Me.xSerialPortConfig.Dispose()
            Me.xSerialPortConfig = Nothing
        End If

        If Me.xMasterComm IsNot Nothing Then
            Me.xMasterComm.Dispose()
            Me.xMasterComm = Nothing
        End If
        If Me.xCommPortConfig IsNot Nothing Then
            Me.xCommPortConfig.Dispose()
            Me.xCommPortConfig = Nothing
        End If
        If Me.xModbusTcpConfig IsNot Nothing Then
            Me.xModbusTcpConfig.Dispose()
            Me.xModbusTcpConfig = Nothing
        End If
    End Sub


    Private Sub showOPC(ByVal pComm As DalnoLix.Entity.Config_Communication)
        removeAllUserControl()
        If Me.xOpcConfig IsNot Nothing Then
            Me.xOpcConfig.Dispose()
            Me.xOpcConfig = Nothing
        End If

        showMasterComm(pComm)
        Me.xOpcConfig = New UCOPCClientConnectInfo
        AddHandler Me.xOpcConfig.changed, AddressOf xOpcConfig_changed
        Me.xOpcConfig.Visible = False
        xPanelControl.Controls.Add(Me.xOpcConfig)
        Me.xOpcConfig.mCommunication = pComm
        Me.xOpcConfig.mOPCClientConnectInfo = pComm.mExtend
        Me.xOpcConfig.run()
        Me.xOpcConfig.Dock = DockStyle.Top
        Me.xOpcConfig.Visible = True
    End Sub

    ''' <summary>
    ''' The help text shows the editor's message when it is not ready, or the exception text when
    ''' the check throws. Apply is never disabled here; only a successful apply disables it.
    ''' </summary>
    Private Sub xSerialPortConfig_changed(sender As Object, e As EventArgs)
        Try
            Dim xResult As YesNoResult = Me.xSerialPortConfig.checkReady(sender, False)
            If xResult.mResult = EMYesNo.resultYes Then
                If Me.xSerialPortConfig.Visible Then
                    '控件必须Visible
                    Me.xApply.Enabled = True
                    Me.xHelp.Text = String.Empty
                End If
            Else
                Me.xHelp.Text = xResult.mInfo
            End If
        Catch ex As Exception
            Me.xHelp.Text = ex.Message
        End Try
    End Sub
    Private Sub xTcpipPort_changed(sender As Object, e As EventArgs)
        Try
            ' Unlike the serial handler, failure text for HandleResult editors comes from mValue,
            ' not mInfo.
            Dim xResult As HandleResult(Of String) = Me.xTcpipPort.checkReady
            If xResult.mResult = EMHandleResult.handleOK Then
                If Me.xTcpipPort.Visible Then
                    '控件必须Visible
                    Me.xApply.Enabled = True
                    Me.xHelp.Text = String.Empty
                End If
            Else
                Me.xHelp.Text = xResult.mValue
            End If
        Catch ex As Exception
            Me.xHelp.Text = ex.Message
        End Try
    End Sub

    Private Sub xOpcConfig_changed(sender As Object, e As EventArgs)
        Try
            ' Returns quietly if the OPC editor has already been removed when the event arrives.
            If xOpcConfig Is Nothing Then Return
            Dim xResult As HandleResult(Of String) = Me.xOpcConfig.checkReady
            If xResult.mResult = EMHandleResult.handleOK Then
                If Me.xOpcConfig.Visible Then
                    '控件必须Visible
                    Me.xApply.Enabled = True
                    Me.xHelp.Text = String.Empty
                End If
            Else
                Me.xHelp.Text = xResult.mValue
            End If
        Catch ex As Exception
            Me.xHelp.Text = ex.Message
        End Try
    End Sub
    Private Sub xComm_changed(sender As Object, e As EventArgs)
        Try
            Dim xResult As HandleResult(Of String) = Me.xMasterComm.checkReady
            If xResult.mResult = EMHandleResult.handleOK Then
                If Me.xMasterComm.Visible Then
                    '控件必须Visible
                    Me.xApply.Enabled = True
                    Me.xHelp.Text = String.Empty
                End If
            Else
                Me.xHelp.Text = xResult.mValue
            End If
        Catch ex As Exception
            Me.xHelp.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' The slave editor handlers only enable Apply. A failed check leaves xHelp unchanged.
    ''' </summary>
    Private Sub xCommPortConfig_changed(sender As Object, e As EventArgs)
        If Me.xCommPortConfig IsNot Nothing AndAlso Me.xCommPortConfig.Visible Then
            Dim xResult As YesNoResult = Me.xCommPortConfig.checkReady(Me, False)
            If xResult.mResult = EMYesNo.resultYes Then
                Me.xApply.Enabled = True
                Return
            End If
        End If
    End Sub

    Private Sub xModbusTcpConfig_changed(sender As Object, e As EventArgs)
        If Me.xModbusTcpConfig IsNot Nothing AndAlso Me.xModbusTcpConfig.Visible Then
            Dim xResult As YesNoResult = Me.xModbusTcpConfig.checkReady(sender, False)
            If xResult.mResult = EMYesNo.resultYes Then
                Me.xApply.Enabled = True
                Return
            End If
        End If
    End Sub

    Private Sub xApply_Click(sender As Object, e As EventArgs) Handles xApply.Click
        Try
            If Me._currentItem Is Nothing Then Return
            Dim xComm As DalnoLix.Entity.Config_Communication = Me._currentItem.CommandParameter
            ' Validates every live editor before any of them saves, so a single failing editor
            ' blocks all the saves.
            Dim xCheck As HandleResult(Of String) = checkReady()
            If xCheck.mResult = EMHandleResult.handleOK Then
                If Me.xMasterComm IsNot Nothing Then
                    Me.xMasterComm.saveData(False)
                End If
                If Me.xTcpipPort IsNot Nothing Then
                    Me.xTcpipPort.saveData(False)
                End If

                If Me.xSerialPortConfig IsNot Nothing Then
                    Me.xSerialPortConfig.saveData(False)
                End If
                If Me.xOpcConfig IsNot Nothing Then
                    Me.xOpcConfig.saveData(False)
                End If
                If Me.xCommPortConfig IsNot Nothing Then
                    Me.xCommPortConfig.saveData(False)
                End If
                If Me.xModbusTcpConfig IsNot Nothing Then
                    Me.xModbusTcpConfig.saveData(False)
                End If

                ' After the editors have written into the entity, the extension is committed and
                ' the row state is updated, so the next saveData includes the change.
                xComm.submitExtend()

                xComm.autoChangeRowState()
                Me.xApply.Enabled = False
                Me.mNeedRestart = YesNoResult.mYesResult
            Else
                Me.xHelp.Text = xCheck.mValue
            End If
        Catch ex As Exception
            Me.xHelp.Text = ex.Message
        End Try
    End Sub
    Private Sub xClose_Click(sender As Object, e As EventArgs) Handles xClose.Click
        Me.Close()
    End Sub

    Private Sub xModify_Click(sender As Object, e As EventArgs) Handles xModify.Click
        If Me._currentItem IsNot Nothing Then
            Dim xComm As DalnoLix.Entity.Config_Communication = Me._currentItem.CommandParameter
            Dim xFM As New FMAddCommunication
            xFM.mModule = Me.mModule
            ' The selected entity is handed to the dialog for editing.
            xFM.mConfig_Communication = xComm
            If xFM.ShowDialog = Windows.Forms.DialogResult.OK Then
                If xFM.mConfig_Communication IsNot Nothing Then
                    Dim xAddConfig As DalnoLix.Entity.Config_Communication = xFM.mConfig_Communication
                    ' The inner extension type is reset to match the protocol that may have been
                    ' chosen in the dialog. Client modules use client or OPC extensions, and the
                    ' facade uses server extensions in slave mode. Protocols outside these cases
                    ' keep their current extension.
                    If xFM.mModule = ExtendModuleEnum.common OrElse xFM.mModule = ExtendModuleEnum.tankMonitor Then
                        Select Case xAddConfig.fProtocolType
                            Case DalnoLix.Entity.EnumProtocolType.mEnragGPU_SerialPort
                                xAddConfig.resetInnerExtendObject(Of EnrafGPUSerialPortExtend)()
                            Case DalnoLix.Entity.EnumProtocolType.mModbusRTUClient
                                xAddConfig.resetInnerExtendObject(Of ModbusRTUClientExtend)()
                            Case DalnoLix.Entity.EnumProtocolType.mModbusTCPClient
                                xAddConfig.resetInnerExtendObject(Of ModbusTcpClientExtend)()
                            Case DalnoLix.Entity.EnumProtocolType.mOPC
                                xAddConfig.resetInnerExtendObject(Of DalnoLix.Entity.Config_OPCClientConnectInfo)()
                            Case Else

                        End Select

                    ElseIf xFM.mModule = ExtendModuleEnum.tankMonitorFacade Then
                        xAddConfig.mSlaveMode = True
                        Select Case xAddConfig.fProtocolType
                            Case DalnoLix.Entity.EnumProtocolType.mModbusRTUClient
                                xAddConfig.resetInnerExtendObject(Of ModbusRTUServerExtend)()
                            Case DalnoLix.Entity.EnumProtocolType.mModbusTCPClient
                                xAddConfig.resetInnerExtendObject(Of ModbusTcpServerExtend)()
                            Case Else
                        End Select
                    End If

                    ' Ties the extension back to its entity's mGID after a reset may have replaced
                    ' it.
                    xAddConfig.mExtend.mGID = xAddConfig.mGID
                    _currentItem.Text = xAddConfig.fName
                    _currentItem.Tooltip = xAddConfig.mRemark
                    ' Rebuilds the editors from the button's CommandParameter so that a changed
                    ' media type or protocol gets its matching editors before the changes are
                    ' committed.
                    xItemPanel_ItemClick(_currentItem, EventArgs.Empty)
                    xAddConfig.submitExtend()
                    xAddConfig.autoChangeRowState()
                    Me.mNeedRestart = YesNoResult.mYesResult
                End If
            End If
            xFM.Close()
        End If
    End Sub
End Class

' Lets the user add, delete and edit the communication configurations of the communication module,
' and writes them to the database when the form closes. loadData fills two lists, serial port rows
' and communication rows, links each 串口 communication to its port row, and adds one ButtonItem per
' communication whose CommandParameter holds the entity. Clicking an item binds the entity to an
' editor control that is created on first use: UCCommPortConfig for 串口, UCModbusTcpServerConfig
' for Tcp. xApply saves the visible editor back into the entity. Deleting only marks rows, and
' FormClosing submits both lists in one shared transaction.
Imports DevComponents.DotNetBar
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV104
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor

Public Class FMCommunicationConfig
    Implements DalnoLix.Entity.IFormPartContainer

    ''' <summary>
    ''' Holds every loaded or added communication row, including rows marked Deleted, and is
    ''' submitted as a whole on closing.
    ''' </summary>
    Private _communicationList As List(Of Config_Communication)
    ''' <summary>
    ''' Port rows of 串口 communications are added here as well, so the serial port DA submits them
    ''' alongside their communication.
    ''' </summary>
    Private _serialPortList As List(Of Config_SerialPort)
    ''' <summary>
    ''' Created on the first selection of its media type and then reused; disposed in FormClosed.
    ''' </summary>
    Private xCommPortConfig As UCCommPortConfig
    Private xModbusTcpConfig As UCModbusTcpServerConfig

    Private Sub xAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xAdd.Click
        Dim xAddForm As New FMAddCommunication
        If xAddForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If xAddForm.mConfig_Communication IsNot Nothing Then
                _communicationList.Add(xAddForm.mConfig_Communication)
                ' Only 串口 entries carry a separate port row (mContextPort) that must be saved
                ' through Config_SerialPortDA.
                If xAddForm.mConfig_Communication.fMediaType = EMMediaType.串口 Then
                    _serialPortList.Add(xAddForm.mConfig_Communication.mContextPort)
                End If

                Me.addItem(xAddForm.mConfig_Communication)
            End If
        End If
        ' A form shown with ShowDialog is not disposed on close, so it is released here.
        xAddForm.Dispose()
    End Sub

    Private Sub addItem(ByVal p As Config_Communication)
        Dim xItem As New ButtonItem
        xItem.Name = p.mGID.ToString
        xItem.Text = p.fName
        xItem.ImageIndex = 0
        ' CommandParameter carries the entity, so the click and delete handlers can read it back
        ' from the item.
        xItem.CommandParameter = p
        xItem.ButtonStyle = eButtonStyle.ImageAndText
        xItem.AutoCheckOnClick = True
        AddHandler xItem.Click, AddressOf Me.xItemPanel_ItemClick
        xItem.Tooltip = p.mRemark
        Me.xItemPanel.Items.Add(xItem)
        ' Auto-selects the item when it is the first one in the panel. For example, loading three
        ' rows selects only the first.
        If Me.xItemPanel.Items.Count = 1 Then
            Me.xItemPanel_ItemClick(xItem, EventArgs.Empty)
        End If
        Me.xItemPanel.Refresh()
    End Sub

    Private Sub removeItem(ByVal p As Config_Communication)
        ' Rows are marked rather than removed, so the later submit can delete them from storage.
        p.mRowState = Data.DataRowState.Deleted
        For Each xComm As Config_SerialPort In Me._serialPortList
            ' The port row is found by comparing fContextGID with the port's mGID.
            If p.fContextGID = xComm.mGID Then
                xComm.mRowState = Data.DataRowState.Deleted
            End If
        Next

        ' Both editors are hidden, so checkReady returns False until another item is clicked.
        If xCommPortConfig IsNot Nothing Then
            Me.xCommPortConfig.Visible = False
        End If
        If xModbusTcpConfig IsNot Nothing Then
            Me.xModbusTcpConfig.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' The editors are added to xConfigPanel at runtime, so they are disposed here explicitly.
    ''' </summary>
    Private Sub FMCommunicationConfig_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If xCommPortConfig IsNot Nothing Then
            xCommPortConfig.Dispose()
            xCommPortConfig = Nothing
        End If
        If xModbusTcpConfig IsNot Nothing Then
            xModbusTcpConfig.Dispose()
            xModbusTcpConfig = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Runs before FormClosed. Both submits share xDA's transaction, so communication and port rows
    ''' commit together. Any exception shows its message and rolls the transaction back, but the
    ''' close is not cancelled.
    ''' </summary>
    Private Sub FMCommunicationConfig_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dim xDA As New Config_CommunicationDA
        Dim xDASerialPort As New Config_SerialPortDA
        Try
            xDA.beginTran()
            xDA.submit(Me._communicationList, "")

            ' Passes the open transaction to the second DA so it joins the same unit of work.
            xDASerialPort.mTran = xDA.mTran
            xDASerialPort.submit(Me._serialPortList, "")

            xDASerialPort.commitTran()
        Catch ex As Exception
            MsgBox(ex.Message, , Application.ProductName)
            xDA.rollbackTran()
        End Try
    End Sub

    Private Sub FMCommunicationConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The panel is cleared first so that items are not duplicated when the form loads.
        Me.xItemPanel.Items.Clear()
        Me.loadData()
    End Sub


    ''' <summary>
    ''' Holds the item last clicked; checkControl and xDelete read it.
    ''' </summary>
    Private _currentItem As ButtonItem
    Private Sub xDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xDelete.Click
        If Me._currentItem IsNot Nothing Then
            ' Answering No leaves the selection and the data untouched.
            If MsgBox("确定删除所选项吗?", MsgBoxStyle.YesNo, Application.ProductName) = MsgBoxResult.No Then
                Return
            End If

            Dim xComm As Config_Communication = Me._currentItem.CommandParameter
            Me.xItemPanel.Items.Remove(Me._currentItem)
            Me.removeItem(xComm)
            Me.xItemPanel.Refresh()
        End If
    End Sub

    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements IFormPartContainer.saveData

    End Sub

    ''' <summary>
    ''' Enables delete only while an item is selected; sender and pIsChange are not used.
    ''' </summary>
    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean) Implements DalnoLix.Entity.IFormPartContainer.checkControl
        Me.xDelete.Enabled = False
        If Me._currentItem IsNot Nothing Then
            Me.xDelete.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Delegates to whichever editor is visible, checking the serial port editor first. Returns
    ''' False when neither editor is visible.
    ''' </summary>
    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean
        If Me.xCommPortConfig IsNot Nothing AndAlso Me.xCommPortConfig.Visible Then
            Return Me.xCommPortConfig.checkReady(pThrowException)
        ElseIf xModbusTcpConfig IsNot Nothing AndAlso xModbusTcpConfig.Visible Then
            Return xModbusTcpConfig.checkReady(pThrowException)
        Else
            Return False
        End If
    End Function

    Public Sub loadData() Implements DalnoLix.Entity.IFormPartContainer.loadData
        Dim xSerialPortDA As New Config_SerialPortDA()
        ' Restricts the query to rows whose fModule equals ExtendModuleEnum.通讯模块.
        xSerialPortDA.mDBAgent.addConditionB("fModule", ExtendModuleEnum.通讯模块, CompareType.Equality, LogicType.AndAlso, "")
        Me._serialPortList = xSerialPortDA.mFunctions.getListByOuterCondition()
        ' A null result becomes an empty list, so the Add calls in xAdd_Click work.
        If Me._serialPortList Is Nothing Then
            Me._serialPortList = New List(Of Config_SerialPort)
        End If

        Dim xDA As New Config_CommunicationDA
        xDA.mDBAgent.addConditionB("fModule", ExtendModuleEnum.通讯模块, CompareType.Equality, LogicType.AndAlso, "")
        Me._communicationList = xDA.mFunctions.getListByOuterCondition()

        ' contextPort runs before addItem. addItem may auto-select the first item, which binds
        ' mContextPort to the editor, so the link must already exist.
        If Me._communicationList IsNot Nothing AndAlso Me._communicationList.Count > 0 Then
            For Each xComm As Config_Communication In Me._communicationList
                contextPort(xComm)
                addItem(xComm)
            Next
        ElseIf Me._communicationList Is Nothing Then
            Me._communicationList = New List(Of Config_Communication)
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when there are no port rows. Otherwise only 串口 entries are linked, through
    ''' linkSerialPort.
    ''' </summary>
    Private Sub contextPort(ByVal p As Config_Communication)
        If Me._serialPortList Is Nothing Then
            Return
        End If

        If Me._serialPortList.Count = 0 Then
            Return
        End If

        If p.fMediaType = EMMediaType.串口 Then
            p.linkSerialPort(Me._serialPortList)
        End If
    End Sub

    Public Property mLoaded As Boolean Implements DalnoLix.Entity.IFormPartContainer.mLoaded

    ''' <summary>
    ''' Every child of xConfigPanel is hidden before the matching editor is shown. checkReady,
    ''' xConfig_changed and xApply_Click all pick the editor by its Visible flag.
    ''' </summary>
    Private Sub xItemPanel_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me._currentItem = CType(sender, ButtonItem)
        If Me._currentItem Is Nothing Then
            Return
        End If

        Me.xConfigPanel.Visible = False
        For Each xControl As Control In Me.xConfigPanel.Controls
            xControl.Visible = False
        Next

        Dim xComm As Config_Communication = Me._currentItem.CommandParameter

        If xComm.fMediaType = EMMediaType.串口 Then
            If Me.xCommPortConfig Is Nothing Then
                Me.xCommPortConfig = New UCCommPortConfig
                Me.xConfigPanel.Controls.Add(Me.xCommPortConfig)
                AddHandler Me.xCommPortConfig.changed, AddressOf Me.xConfig_changed
                Me.xCommPortConfig.Dock = DockStyle.Fill
            End If
            ' The serial editor is bound to the port row, not to the communication entity itself.
            Me.xCommPortConfig.mComRow = xComm.mContextPort
            Me.xCommPortConfig.loadData()
            Me.xCommPortConfig.Show()
        ElseIf xComm.fMediaType = EMMediaType.Tcp Then
            If Me.xModbusTcpConfig Is Nothing Then
                Me.xModbusTcpConfig = New UCModbusTcpServerConfig()
                Me.xConfigPanel.Controls.Add(Me.xModbusTcpConfig)
                AddHandler Me.xModbusTcpConfig.changed, AddressOf Me.xConfig_changed
                Me.xModbusTcpConfig.Dock = DockStyle.Fill
            End If
            ' The Tcp editor receives both the entity and its ModbusTcpServerExtend object.
            Me.xModbusTcpConfig.setConfig(xComm, xComm.getInnerExtendObject(Of ModbusTcpServerExtend))
            Me.xModbusTcpConfig.Show()
        End If
        Me.xConfigPanel.Visible = True


        ' Unchecks every other ButtonItem, so only the clicked item stays checked.
        For Each xItem As BaseItem In Me.xItemPanel.Items
            If Not xItem.Equals(sender) AndAlso TypeOf xItem Is ButtonItem Then
                CType(xItem, ButtonItem).Checked = False
            End If
        Next
        checkControl(sender, False)
    End Sub

    ''' <summary>
    ''' Enables Apply when the visible editor reports ready. This handler never disables it; only a
    ''' successful apply does.
    ''' </summary>
    Private Sub xConfig_changed(ByVal sender As Object, ByVal e As EventArgs)
        If xCommPortConfig IsNot Nothing AndAlso xCommPortConfig.Visible AndAlso xCommPortConfig.checkReady(False) Then
            Me.xApply.Enabled = True
        ElseIf Me.xModbusTcpConfig IsNot Nothing AndAlso Me.xModbusTcpConfig.Visible AndAlso Me.xModbusTcpConfig.checkReady(False) Then
            Me.xApply.Enabled = True
        End If
    End Sub

    Private Sub xApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xApply.Click
        Try
            ' Passing True lets the editor throw, and the catch below shows the message in xHelp.
            If Me.checkReady(True) Then
                If Me.xCommPortConfig IsNot Nothing AndAlso Me.xCommPortConfig.Visible Then
                    Me.xCommPortConfig.saveData(False)
                End If
                If Me.xModbusTcpConfig IsNot Nothing AndAlso Me.xModbusTcpConfig.Visible Then
                    Me.xModbusTcpConfig.saveData(False)
                End If


                ' Apply stays disabled until an editor raises changed again.
                Me.xApply.Enabled = False
            End If
        Catch ex As Exception
            Me.xHelp.Text = ex.Message
        End Try


    End Sub

    Private Sub xClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xClose.Click
        ' Closing raises FormClosing, which submits all pending changes.
        Me.Close()
    End Sub
End Class

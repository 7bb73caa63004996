' Edits the Ethernet settings of one port. loadData copies the held port record into the controls,
' and saveData validates them with checkReady and writes them back, marking the port and
' communication records as modified. The _loaded flag is cleared while loadData fills the
' controls, so the change handlers neither rewrite the port number nor raise changed. Callers must
' set mPort, and mCommunication for saving, before calling loadData or saveData. While the
' default-port box is ticked, the port field is disabled, and choosing a protocol or re-ticking
' the box fills in that protocol's standard port.
Imports Lorvinix.DBProxy.DBFacade
Imports System.Net

Public Class UCEthernetConfig


    ''' <summary>
    ''' Ports applied by the protocol-change handler when the default box is ticked; the checkbox
    ''' handler takes its ports from the constants on Config_EthernetPort instead.
    ''' </summary>
    Public Shared sGPUEnthernetPort As Integer = 55598
    Public Shared sModbusTcpPort As Integer = 502


#Region "   fields"
    Public mModule As ExtendModuleEnum = ExtendModuleEnum.ethernet
    Public mCommunication As DalnoLix.Entity.Config_Communication
    Public mPort As DalnoLix.Entity.Config_EthernetPort
#End Region

    Public Event changed(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Checks the protocol selection first, then the IP text. With pThrowException it throws on the
    ''' first failure instead of returning False.
    ''' </summary>
    Public Function checkReady(ByVal pThrowException As Boolean) As Boolean
        If xProtocolType.SelectedIndex < 0 Then
            If pThrowException Then
                Throw New ArgumentNullException("未选择通讯协议")
            Else
                Return False
            End If
        End If

        ' Spaces are stripped because loadData pads each octet with spaces to three characters.
        Dim ls_ip As String = xRemoteIP.Text.Replace(" ", "")
        Dim lip As System.Net.IPAddress = Nothing
        If Not IPAddress.TryParse(ls_ip, lip) Then
            If pThrowException Then
                Throw New ArgumentNullException("无效的设备IP地址")
            Else
                Return False
            End If
        End If
        Return True
    End Function

    Public Sub loadData()
        _loaded = False
        ' The list is rebound first so that the stored protocol value can be selected from it.
        Me.bindSelect()
        Me.xProtocolType.SelectedValue = CType(Me.mPort.fProtocolType, DalnoLix.Entity.EnumProtocolType)
        If Not Me.mPort.fRemoteIP Is Nothing Then
            Dim bs() As Byte = Me.mPort.fRemoteIP.GetAddressBytes
            Dim li As Integer
            Dim ls_ips(bs.Length - 1) As String
            For li = 0 To bs.Length - 1 Step 1
                ' Left-pads each octet with spaces to width three; for example, bytes 10,0,0,5
                ' give " 10.  0.  0.  5".
                ls_ips(li) = New String(" "c, Math.Max(0, 3 - bs(li).ToString.Length)) & bs(li).ToString
            Next
            Me.xRemoteIP.Text = String.Join(".", ls_ips)
        End If

        Me.xDefault.Checked = Me.mPort.fRemoteDefaultPort
        Me.xRemotePort.Value = CType(Me.mPort.fRemotePort, Integer)
        Me.xInteval.Value = Me.mPort.patrolInterval
        ' The port field's enabled state is synced here, before _loaded is set, because the
        ' handlers skip that work while loading.
        Me.checkControl()
        _loaded = True
    End Sub

    Private Sub bindSelect()
        Me.xProtocolType.DisplayMember = "text"
        Me.xProtocolType.ValueMember = "theValue"
        ' Only protocols for the Ethernet media type are offered, and the first one is preselected
        ' when any exist.
        Me.xProtocolType.DataSource = TMEnumProvider.mOne.getProtocolTypeList(DalnoLix.Entity.EMMediaType.ethernet)
        If Me.xProtocolType.Items.Count > 0 Then
            Me.xProtocolType.SelectedIndex = 0
        End If

    End Sub

    Private _loaded As Boolean = False
    Public Property mLoaded() As Boolean
        Get
            Return _loaded
        End Get
        Set(ByVal value As Boolean)
            _loaded = value
        End Set
    End Property

    ''' <summary>
    ''' Writes the control values into mPort. Invalid input throws from checkReady before any field
    ''' is changed.
    ''' </summary>
    Public Sub saveData(ByVal pSaveToStorage As Boolean)
        If Not Me.checkReady(True) Then Exit Sub

        If Me.xProtocolType.SelectedIndex >= 0 Then
            Me.mPort.fProtocolType = CType(Me.xProtocolType.SelectedValue, Integer)
        End If

        Dim ls_ip As String = Me.xRemoteIP.Text.Replace(" ", "")
        Me.mPort.fRemoteIP = IPAddress.Parse(ls_ip)
        Me.mPort.fRemoteDefaultPort = Me.xDefault.Checked
        Me.mPort.fRemotePort = Me.xRemotePort.Value
        Me.mPort.patrolInterval = Me.xInteval.Value

        ' Only Unchanged records are switched to Modified, so an Added record keeps its Added
        ' state.
        If Me.mPort.mRowState = DataRowState.Unchanged Then
            Me.mPort.mRowState = DataRowState.Modified
        End If
        If Me.mCommunication.mRowState = DataRowState.Unchanged Then
            Me.mCommunication.mRowState = DataRowState.Modified
        End If

    End Sub


    Private Sub checkControl()
        Me.xRemotePort.Enabled = Not Me.xDefault.Checked
    End Sub

    ''' <summary>
    ''' Edits to the interval, IP and port are forwarded as changed only after loading, so filling
    ''' the controls in loadData reports no changes.
    ''' </summary>
    Private Sub me_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles xInteval.ValueChanged, _
            xRemoteIP.TextChanged, _
            xRemotePort.ValueChanged
        If Me._loaded Then
            Me.checkControl()
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub xDefault_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles xDefault.CheckedChanged
        If Not Me._loaded Then Exit Sub

        ' Re-ticking the default box resets the port to the selected protocol's default. Other
        ' protocols leave the port as it is.
        If Me.xDefault.Checked Then
            If Me.xProtocolType.SelectedIndex >= 0 Then
                Dim lprotoType As DalnoLix.Entity.EnumProtocolType
                lprotoType = CType(Me.xProtocolType.SelectedValue, Integer)
                If lprotoType = DalnoLix.Entity.EnumProtocolType.gpu_UDP Then
                    Me.xRemotePort.Value = DalnoLix.Entity.Config_EthernetPort.mEnrafDefaultPort
                ElseIf lprotoType = DalnoLix.Base.EnumCommon.EnumProtocolType.modbus_TCP Then
                    Me.xRemotePort.Value = DalnoLix.Entity.Config_EthernetPort.mModbusDefaultPort
                End If
            End If
        End If

        Me.checkControl()
        RaiseEvent changed(sender, e)
    End Sub

    Private Sub xProtocolType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles xProtocolType.SelectedIndexChanged
        If Not Me._loaded Then Exit Sub
        If Me.xProtocolType.SelectedIndex >= 0 Then
            ' The new protocol is written into mPort at once, while the other fields wait for
            ' saveData.
            Me.mPort.fProtocolType = CType(Me.xProtocolType.SelectedValue, Integer)
            If Me.xDefault.Checked Then
                If mPort.fProtocolType = DalnoLix.Entity.EnumProtocolType.modbus_TCP Then
                    Me.xRemotePort.Value = Me.sModbusTcpPort
                ElseIf mPort.fProtocolType = DalnoLix.Base.EnumCommon.EnumProtocolType.gpu_UDP Then
                    Me.xRemotePort.Value = Me.sGPUEnthernetPort
                End If
            End If
        End If

        Me.checkControl()
        RaiseEvent changed(sender, e)
    End Sub
End Class

' A user control for editing an Ethernet Modbus TCP client connection, split across mCommunication
' (protocol type) and mport (remote IP, port, default-port flag, patrol interval, address).
' mCommunication and mport must be assigned before loadData, which fills the controls from them.
' saveData validates through checkReady and then writes the controls back between beginEdit and
' submitExtendAndEndEdit. The _loaded flag holds back the change handlers while the controls are
' being filled. After that, each edit re-applies the port enabling and raises changed.
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.ShareModuleV201


Public Class UCModbusTcpClientConfig

    Public mModule As ExtendModuleEnum = MyHub.mModuleMain.getExtendKey()
    Public mCommunication As DalnoLix.Entity.Config_Communication
    Public mport As ModbusTcpClientExtend
    Public Event changed(sender As Object, e As EventArgs)
    Private _loaded As Boolean = False

    ''' <summary>
    ''' Shared defaults, so changing them affects every instance. When the default box is checked,
    ''' CSL_CIU12Sub gets 55598 and ModbusTcp gets 502.
    ''' </summary>
    Public Shared sGPUEnthernetPort As Integer = 55598
    Public Shared sModbusTcpPort As Integer = 502

    Public Function checkReady() As HandleResult(Of String)

        If Me.xProtocolType.SelectedIndex < 0 Then
            Return New HandleResult(Of String)(EMHandleResult.handleFail, "未选择通讯协议")
        End If

        Dim tIP As String = Me.xRemoteIp.Value
        Dim tTestIPResult As Net.IPAddress = Nothing
        If Not Net.IPAddress.TryParse(tIP, tTestIPResult) Then
            Return New HandleResult(Of String)(EMHandleResult.handleFail, "无效的设备IP地址")
        End If

        Return New HandleResult(Of String)(EMHandleResult.handleOK)
    End Function

    Public Sub loadData()
        ' Cleared first so handlers fired by the rebinding and value assignments below neither
        ' raise changed nor overwrite the port.
        Me._loaded = False
        Me.bindSelect()
        Me.xProtocolType.SelectedValue = Me.mCommunication.fProtocolType
        Me.xRemoteIp.Value = Me.mport.mRemoteIP.ToString
        Me.xDefault.Checked = Me.mport.fRemoteDefaultPort
        Me.xRemotePort.Value = Me.mport.fRemotePort
        Me.xInteval.Value = Me.mport.fPatrolInterval
        Me.xCIUAddress.Value = Me.mport.mAddress

        Me.checkControl()
        Me._loaded = True
    End Sub

    ''' <summary>
    ''' DisplayMember and ValueMember are set before DataSource so the items bind with those fields.
    ''' The reselect is skipped on an empty list.
    ''' </summary>
    Private Sub bindSelect()
        Me.xProtocolType.DisplayMember = "text"
        Me.xProtocolType.ValueMember = "theValue"
        Me.xProtocolType.DataSource = TMEnumProvider.mOne.getProtocolTypeList(DalnoLix.Entity.EMMediaType.Ethernet)
        If Me.xProtocolType.Items.Count > 0 Then
            Me.xProtocolType.SelectedValue = Me.mCommunication.fProtocolType
        End If

    End Sub

    Public Property mLoaded As Boolean
        Get
            Return Me._loaded
        End Get
        Set(value As Boolean)
            Me._loaded = value
        End Set
    End Property

    Public Sub saveData(pSaveToStorage As Boolean)
        ' Invalid input returns before any edit begins, leaving the configuration untouched.
        If Me.checkReady.mResult = EMHandleResult.handleFail Then
            Exit Sub
        End If
        Me.mCommunication.beginEdit()

        Try
            If Me.xProtocolType.SelectedIndex >= 0 Then
                Me.mCommunication.fProtocolType = Me.xProtocolType.SelectedValue
            End If

            Me.mport.mRemoteIP = Net.IPAddress.Parse(Me.xRemoteIp.Value)

            Me.mport.fRemoteDefaultPort = Me.xDefault.Checked
            Me.mport.fRemotePort = Me.xRemotePort.Value

            Me.mport.fPatrolInterval = Me.xInteval.Value
            Me.mport.mAddress = Me.xCIUAddress.Value

        Catch ex As Exception

        Finally
            ' Runs even when an assignment above throws, so the edit opened by beginEdit is always
            ' closed.
            Me.mCommunication.submitExtendAndEndEdit(Of ModbusTcpClientExtend)()
        End Try

    End Sub

    Private Sub checkControl()
        ' The port is editable only while the default-port box is unchecked.
        Me.xRemotePort.Enabled = Not Me.xDefault.Checked
    End Sub

    Private Sub me_changed(sender As Object, e As EventArgs) Handles xRemotePort.ValueChanged, xInteval.ValueChanged, xCIUAddress.ValueChanged
        If Me._loaded Then
            Me.checkControl()
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub xDefault_CheckedChanged(sender As Object, e As EventArgs) Handles xDefault.CheckedChanged
        If Me._loaded Then
            ' Only ModbusTcp gets its port filled here. For other protocols, checking the box just
            ' disables the port and keeps its current value.
            If Me.xDefault.Checked AndAlso Me.xProtocolType.SelectedIndex >= 0 AndAlso CInt(Me.xProtocolType.SelectedValue) = DalnoLix.Entity.EnumProtocolType.ModbusTcp Then
                Me.xRemotePort.Value = ModbusTcpClientExtend.mModbusTcpDefaultPort
            End If
            Me.checkControl()
            RaiseEvent changed(sender, e)
        End If
    End Sub


    Private Sub xProtocolType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles xProtocolType.SelectedIndexChanged

        If Me._loaded Then

            If Me.xProtocolType.SelectedIndex >= 0 Then
                ' The protocol is written to mCommunication immediately, not at saveData. With the
                ' default box checked, switching to ModbusTcp sets 502, CSL_CIU12Sub sets 55598,
                ' and any other protocol leaves the port as it was.
                Me.mCommunication.fProtocolType = Me.xProtocolType.SelectedValue
                If Me.xDefault.Checked Then
                    If Me.mCommunication.fProtocolType = DalnoLix.Entity.EnumProtocolType.ModbusTcp Then
                        Me.xRemotePort.Value = UCModbusTcpClientConfig.sModbusTcpPort
                    ElseIf Me.mCommunication.fProtocolType = DalnoLix.Entity.EnumProtocolType.CSL_CIU12Sub Then
                        Me.xRemotePort.Value = UCModbusTcpClientConfig.sGPUEnthernetPort
                    End If
                End If

            End If

            Me.checkControl()
            RaiseEvent changed(sender, e)
        End If

    End Sub

    Private Sub xRemoteIp_ValueChanged(sender As Object, e As EventArgs) Handles xRemoteIp.ValueChanged
        ' Ignored until loadData finishes, so filling the IP does not raise changed.
        If Me._loaded Then
            Me.checkControl()
            RaiseEvent changed(sender, e)
        End If
    End Sub


End Class

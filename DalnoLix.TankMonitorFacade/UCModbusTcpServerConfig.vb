' Edits the binding settings of a Modbus TCP server: the auto-bind flag, the local IP, the port, a
' remark and a pause flag. setConfig must run first, because it stores the communication record
' and its extension and then calls loadData, which lists the host's addresses and copies the
' stored values into the controls. saveData writes the controls back between beginEdit and
' endEdit, and each control edit raises changed.
Imports DalnoLix.Entity

Public Class UCModbusTcpServerConfig
    Inherits System.Windows.Forms.UserControl
    Implements IFormPart
    ''' <summary>
    ''' Shared, so all instances see one value; 502 is the registered Modbus TCP port.
    ''' </summary>
    Public Shared sModbusTcpPort As Integer = 502

    Dim mModule As ShareModuleV104.ExtendModuleEnum = ShareModuleV104.ExtendModuleEnum.TankMonitor
    Dim mCommunication As Config_Communication
    Dim mExtendProperty As ModbusTcpServerExtend

    ''' <summary>
    ''' Neither argument may be Nothing, since loadData dereferences both at once.
    ''' </summary>
    Public Sub setConfig(ByVal pConfig As Config_Communication, ByVal pProperty As ModbusTcpServerExtend)
        mCommunication = pConfig
        mExtendProperty = pProperty
        loadData()
    End Sub

    Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean
        ' Fails only when the auto-bind box is unchecked and no address is selected; with
        ' pThrowException set it throws instead of returning False.
        If xAutoIP.Checked = False AndAlso xIP.SelectedIndex < 0 Then
            If pThrowException Then
                Throw New ArgumentNullException("未选择绑定的IP地址")
            Else
                Return False
            End If
        End If
        Return True
    End Function

    Dim _loaded As Boolean = False

    Public Property mLoaded As Boolean Implements DalnoLix.Entity.IFormPart.mLoaded
        Get
            Return _loaded
        End Get
        Set(ByVal value As Boolean)
            _loaded = value
        End Set
    End Property

    Public Sub loadData() Implements DalnoLix.Entity.IFormPart.loadData
        loadSelect()
        xAutoIP.Checked = mExtendProperty.mModbusTcpServerAutoIP
        ' Replaces the index 0 chosen by loadSelect; FindStringExact gives -1 when the saved
        ' address is no longer a host address, so checkReady fails unless auto-bind is on.
        xIP.SelectedIndex = xIP.FindStringExact(mExtendProperty.mModbusTcpServerIP)
        xPort.Value = mExtendProperty.mModbusTcpServerPort
        xRemark.Text = mCommunication.mRemark
        ' Needed because setting Checked to its current value raises no CheckedChanged.
        If xAutoIP.Checked Then
            xIP.Enabled = False
        Else
            xIP.Enabled = True
        End If
        xPause.Checked = mCommunication.fPause
    End Sub

    Private Sub loadSelect()
        ' Resolves the machine's own name, so IPv6 addresses are listed too; a DNS failure throws
        ' out of loadData.
        Dim vHostEntry As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName)
        xIP.Items.Clear()
        For Each i As System.Net.IPAddress In vHostEntry.AddressList
            xIP.Items.Add(i.ToString)
        Next
        If xIP.Items.Count > 0 Then xIP.SelectedIndex = 0
    End Sub

    Public Sub saveData(ByVal pSaveToStorage As Boolean)
        mCommunication.beginEdit()
        mExtendProperty.mModbusTcpServerAutoIP = xAutoIP.Checked
        ' With auto-bind on or nothing selected, the previously stored IP is kept rather than
        ' cleared.
        If Not xAutoIP.Checked AndAlso xIP.SelectedItem IsNot Nothing Then
            mExtendProperty.mModbusTcpServerIP = xIP.SelectedItem.ToString
        End If
        mExtendProperty.mModbusTcpServerPort = xPort.Value
        mCommunication.mRemark = xRemark.Text
        mCommunication.fPause = xPause.Checked
        mCommunication.endEdit(Of ModbusTcpServerExtend)()
    End Sub

    Private Sub xAutoIP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xAutoIP.CheckedChanged
        xIP.Enabled = Not xAutoIP.Checked
        RaiseEvent changed(sender, e)
    End Sub

    Private Sub xIP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xIP.SelectedIndexChanged
        RaiseEvent changed(sender, e)
    End Sub

    ''' <summary>
    ''' The port raises changed on Validated, ValueChanged and KeyUp, so one edit can notify several
    ''' times.
    ''' </summary>
    Private Sub xPort_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles xPort.Validated
        RaiseEvent changed(sender, e)
    End Sub

    Private Sub xRemark_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xRemark.TextChanged
        RaiseEvent changed(sender, e)
    End Sub

    Private Sub xPort_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xPort.ValueChanged
        RaiseEvent changed(sender, e)
    End Sub

    Private Sub xPort_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xPort.KeyUp
        RaiseEvent changed(sender, e)
    End Sub

    Private Sub xPause_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xPause.CheckedChanged
        RaiseEvent changed(sender, e)
    End Sub

    ''' <summary>
    ''' Also fires while loadData sets controls, with the control as sender.
    ''' </summary>
    Public Event changed As System.EventHandler Implements DalnoLix.Entity.IFormPart.changed
End Class

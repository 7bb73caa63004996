Imports Lorvinix.ShareModuleV200

''' <summary>
''' Settings of a Modbus TCP slave channel: the local address and port the monitor listens on
''' (ModbusTcpServerExtend), the remark and the pause flag of the channel.
''' </summary>
Public Class UCModbusTcpServerConfig
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' 502 is the standard Modbus TCP port.
    ''' </summary>
    Public Shared sModbusTcpPort As Integer = 502

    Private _communication As Entity.Config_Communication
    Private _extend As Entity.ModbusTcpServerExtend
    Private _loaded As Boolean

    Public Event eChanged As EventHandler

    Public Property mLoaded As Boolean
        Get
            Return _loaded
        End Get
        Set(value As Boolean)
            _loaded = value
        End Set
    End Property

    ''' <summary>
    ''' The channel and its extend; run shows them.
    ''' </summary>
    Public Sub setConfig(ByVal pConfig As Entity.Config_Communication, ByVal pProperty As Entity.ModbusTcpServerExtend)
        _communication = pConfig
        _extend = pProperty
    End Sub

    Public Function run() As SuccessFailResult
        If Me.DesignMode Then Return SuccessFailResult.mDoNothingResult
        Try
            _loaded = False
            loadSelect()
            If _extend IsNot Nothing Then
                xAutoIP.Checked = _extend.mModbusTcpServerAutoIP
                xIP.SelectedIndex = xIP.FindStringExact(_extend.mModbusTcpServerIP)
                xPort.Value = If(_extend.mModbusTcpServerPort > 0, _extend.mModbusTcpServerPort, sModbusTcpPort)
            End If
            If _communication IsNot Nothing Then
                xRemark.Text = _communication.mRemark
                xPause.Checked = _communication.fPause
            End If
            xIP.Enabled = Not xAutoIP.Checked
            _loaded = True
            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' The addresses of this host, in the text form the extend stores.
    ''' </summary>
    Private Sub loadSelect()
        xIP.Items.Clear()
        Try
            Dim lHost As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName)
            For Each lAddress As System.Net.IPAddress In lHost.AddressList
                xIP.Items.Add(lAddress.ToString)
            Next
        Catch ex As System.Net.Sockets.SocketException
            ' A host name that does not resolve leaves only the loopback address to bind.
            xIP.Items.Add(System.Net.IPAddress.Loopback.ToString)
        End Try
        If xIP.Items.Count > 0 Then xIP.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' No when automatic binding is off and no address is chosen.
    ''' </summary>
    Public Function checkReady(sender As Object, pSubmit As Boolean) As YesNoResult
        If Not xAutoIP.Checked AndAlso xIP.SelectedIndex < 0 Then
            Return YesNoResult.createNo("未选择绑定的IP地址")
        End If
        Return YesNoResult.mYesResult
    End Function

    ''' <summary>
    ''' Writes the panel into the extend and the channel; the caller stores them.
    ''' </summary>
    Public Function saveData(ByVal pSaveToStorage As Boolean) As SuccessFailResult
        Dim lCheck As YesNoResult = checkReady(Me, pSaveToStorage)
        If Not lCheck.isTrue Then Return SuccessFailResult.createFailResult(lCheck.mInfo)
        _extend.mModbusTcpServerAutoIP = xAutoIP.Checked
        ' Under automatic binding the address stored before is kept.
        If Not xAutoIP.Checked Then _extend.mModbusTcpServerIP = xIP.SelectedItem.ToString
        _extend.mModbusTcpServerPort = xPort.Value
        _communication.mRemark = xRemark.Text
        _communication.fPause = xPause.Checked
        _communication.autoChangeRowState()
        Return SuccessFailResult.mSuccessResult
    End Function

    Private Sub raiseChanged(sender As Object, e As EventArgs)
        If Not _loaded Then Return
        RaiseEvent eChanged(sender, e)
    End Sub

    Private Sub xAutoIP_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles xAutoIP.CheckedChanged
        xIP.Enabled = Not xAutoIP.Checked
        raiseChanged(sender, e)
    End Sub

    Private Sub value_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles xIP.SelectedIndexChanged, xPort.ValueChanged, xPort.Validated, xRemark.TextChanged, xPause.CheckedChanged
        raiseChanged(sender, e)
    End Sub

    Private Sub xPort_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles xPort.KeyUp
        raiseChanged(sender, e)
    End Sub
End Class

' Dialog that builds a new Config_Communication from the entered name and remark, using
' serial-port or network media. checkControl gates the OK button, which is enabled only while the
' trimmed name is non-empty, and it is rerun on each text change. On OK the filled object stays in
' mConfig_Communication and DialogResult becomes OK so the caller can read it. Cancel sets no
' object.
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity
Imports System.Data


Public Class FMAddCommunication
    Public mConfig_Communication As Config_Communication

    Private Sub FMAddCommunication_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        checkControl(True)
    End Sub
    Private Sub xTabControl_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.TabStripTabChangedEventArgs)
        checkControl(False)
    End Sub

    ''' <summary>
    ''' With pInit True it only disables OK and returns False, so the dialog opens disabled.
    ''' Otherwise a name of "  " trims to length 0 and gives False, while "A" gives True.
    ''' </summary>
    Private Function checkControl(ByVal pInit As Boolean) As Boolean
        xOK.Enabled = False
        checkControl = False
        If pInit Then Exit Function
        If xName.Text.Trim.Length > 0 Then
            xOK.Enabled = True
            checkControl = True
        End If
    End Function


    Private Sub xOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xOK.Click
        ' Rechecks the name before building anything.
        If Not checkControl(False) Then Exit Sub
        mConfig_Communication = New Config_Communication
        With mConfig_Communication
            .beginEdit()
            .fModule = DalnoLix.ShareModuleV104.ExtendModuleEnum.烟感温感
            .fName = xName.Text.Trim
            .mGID = Guid.NewGuid
            .mLastTime = DateTime.Now
            .mLastUser = MyHub.mBase.mUserName
            .mRemark = xRemark.Text.Trim
            ' The serial branch adds a new port row marked Added and links it through fContextGID
            ' set to the port's mGID. It ends the edit as ModbusRTUServerExtend, while the network
            ' branch ends it as ModbusTcpServerExtend.
            If xSerialPort.Checked Then
                Dim _config_serialport As New Entity.Config_SerialPort
                _config_serialport.fModule = DalnoLix.ShareModuleV104.ExtendModuleEnum.烟感温感
                _config_serialport.mGID = Guid.NewGuid
                _config_serialport.mLastTime = DateTime.Now
                _config_serialport.mLastUser = MyHub.mBase.mUserName
                _config_serialport.mRowState = DataRowState.Added
                .fContextGID = _config_serialport.mGID
                .mContextPort = _config_serialport

                .fMediaType = EMMediaType.串口
                .endEdit(Of ModbusRTUServerExtend)()
            Else
                .fMediaType = EMMediaType.网卡
                .endEdit(Of ModbusTcpServerExtend)()
            End If
        End With
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub xCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub xSerialPortList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        checkControl(False)
    End Sub


    ''' <summary>
    ''' Remark edits also rerun the check, but only the name affects its result.
    ''' </summary>
    Private Sub xCommName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xName.TextChanged, xRemark.TextChanged
        checkControl(False)
    End Sub
End Class

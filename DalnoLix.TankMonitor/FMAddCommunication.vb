' Dialog that creates or edits one communication configuration for a module. On load, showData
' copies an existing mConfig_Communication into the tab and protocol controls. checkControl then
' limits which protocol boxes are visible using the mProtocolType mask and keeps OK disabled.
' Edits to the name, remark or protocol boxes rerun checkControl, which enables OK only when the
' trimmed name is not empty. xOK_Click writes the tab, the checked visible protocol, name, remark,
' time and user back into mConfig_Communication, creating it with a fresh GUID when none was
' supplied.
Imports System.Windows.Forms
Imports DalnoLix.ShareModuleV201
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Public Class FMAddCommunication
    ''' <summary>
    ''' Module written into fModule of the saved configuration, including one that was passed in for
    ''' editing.
    ''' </summary>
    Property mModule As ExtendModuleEnum = ExtendModuleEnum.tankMonitor
    ''' <summary>
    ''' Mask of the protocols the dialog may offer; UnKnow shows every protocol box. It must be set
    ''' before the form loads, because Load applies it.
    ''' </summary>
    Property mProtocolType As Entity.EnumProtocolType = Entity.EnumProtocolType.UnKnow
    ''' <summary>
    ''' Configuration to edit, or Nothing to create one on OK; after OK it holds the saved object
    ''' for the caller to read.
    ''' </summary>
    Public mConfig_Communication As Entity.Config_Communication


    Private Sub FMAddCommunication_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call showData()
        ' Passing True keeps OK disabled at first display, even when showData has filled in a
        ' name.
        Call checkControl(True)
    End Sub

    Private Sub showData()
        If mConfig_Communication Is Nothing = False Then
            With mConfig_Communication
                ' Any media type other than Enternet selects the serial port tab.
                If .fMediaType = Entity.EMMediaType.Enternet Then
                    Me.xTabControl.SelectedTab = Me.xTabItemEnternet
                Else
                    xTabControl.SelectedTab = Me.xTabItemSerialport
                End If
                'ProtocolType
                Select Case .fProtocolType
                    Case Entity.EnumProtocolType.Enraf_GPU
                        xEnrafGPU.Checked = True
                    Case Entity.EnumProtocolType.ModbusRTU
                        xModbusRTU.Checked = True
                    Case Entity.EnumProtocolType.ModbusTcp
                        xModbusTcp.Checked = True
                    Case Entity.EnumProtocolType.OPC
                        Me.xOpc.Checked = True
                    ' Unlisted protocol types, including UnKnow, fall back to checking Enraf GPU.
                    Case Else
                        Me.xEnrafGPU.Checked = True
                End Select

                xName.Text = .fName
                xRemark.Text = .mRemark
            End With
        End If
    End Sub

    Private Sub xTabControl_SelectedTabChanged(sender As Object, e As TabStripTabChangedEventArgs)
        checkControl(False)
    End Sub
    ''' <summary>
    ''' Returns True only when pInit is False and the trimmed name is non-empty; in every other case
    ''' OK stays disabled and the default False is returned.
    ''' </summary>
    Private Function checkControl(pInit As Boolean) As Boolean
        Me.xOK.Enabled = False

        ' Each box is shown when the mask is UnKnow or has that protocol's bit set; for example, a
        ' mask combining ModbusRTU and ModbusTcp shows only those two boxes.
        If mProtocolType = Entity.EnumProtocolType.UnKnow OrElse (mProtocolType And Entity.EnumProtocolType.Enraf_GPU) > 0 Then
            Me.xEnrafGPU.Visible = True
        Else
            Me.xEnrafGPU.Visible = False
        End If

        If mProtocolType = Entity.EnumProtocolType.UnKnow OrElse (mProtocolType And Entity.EnumProtocolType.ModbusRTU) > 0 Then
            Me.xModbusRTU.Visible = True
        Else
            Me.xModbusRTU.Visible = False
        End If
        If mProtocolType = Entity.EnumProtocolType.UnKnow OrElse (mProtocolType And Entity.EnumProtocolType.ModbusTcp) > 0 Then
            Me.xModbusTcp.Visible = True
        Else
            Me.xModbusTcp.Visible = False
        End If

        If mProtocolType = Entity.EnumProtocolType.UnKnow OrElse (mProtocolType And Entity.EnumProtocolType.OPC) > 0 Then
            Me.xOpc.Visible = True
        Else
            Me.xOpc.Visible = False
        End If


        If pInit Then
            Return False
        ElseIf Me.xName.Text.Trim.Length > 0 Then
            Me.xOK.Enabled = True
            Return True
        End If
    End Function


    Private Sub xOK_Click(sender As Object, e As EventArgs) Handles xOK.Click
        If checkControl(False) = True Then
            If mConfig_Communication Is Nothing Then
                mConfig_Communication = New Entity.Config_Communication(mModule)
                ' New configurations get a fresh GUID, while an edited one keeps its own.
                mConfig_Communication.mGID = Guid.NewGuid
            End If

            With mConfig_Communication
                .fModule = mModule

                If Me.xTabControl.SelectedTab Is Me.xTabItemEnternet Then
                    .fMediaType = Entity.EMMediaType.Enternet
                    ' A protocol is taken only if its box is checked, visible and belongs to the
                    ' selected tab; when none qualifies, fProtocolType keeps its previous value.
                    If xModbusTcp.Checked AndAlso Me.xModbusTcp.Visible Then
                        .fProtocolType = Entity.EnumProtocolType.ModbusTcp
                    ElseIf Me.xOpc.Checked AndAlso Me.xOpc.Visible Then
                        .fProtocolType = Entity.EnumProtocolType.OPC
                    End If
                ElseIf Me.xTabControl.SelectedTab Is Me.xTabItemSerialport Then
                    .fMediaType = Entity.EMMediaType.Serialport
                    If xEnrafGPU.Checked AndAlso Me.xEnrafGPU.Visible Then
                        .fProtocolType = Entity.EnumProtocolType.Enraf_GPU
                    ElseIf xModbusRTU.Checked AndAlso Me.xModbusRTU.Visible Then
                        .fProtocolType = Entity.EnumProtocolType.ModbusRTU
                    End If
                End If

                .fName = xName.Text.Trim
                .mLastTime = Date.Now
                .mLastUser = MyHub.mBase.mUserName
                .mRemark = xRemark.Text.Trim

                .autoChangeRowState()
            End With
            ' Setting DialogResult closes the modal dialog and signals the caller to read
            ' mConfig_Communication.
            Me.DialogResult = DialogResult.OK

        End If
    End Sub

    Private Sub xCancel_Click(sender As Object, e As EventArgs) Handles xCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub xCommName_TextChanged(sender As Object, e As EventArgs) Handles xName.TextChanged, xRemark.TextChanged
        Call checkControl(False)
    End Sub

    Private Sub xComm_CheckedChanged(sender As Object, e As EventArgs) Handles xEnrafGPU.CheckedChanged, xOpc.CheckedChanged, xModbusRTU.CheckedChanged, xModbusTcp.CheckedChanged
        ' Only a box becoming checked reruns the check; unchecking a box leaves OK as it was.
        If TypeOf (sender) Is CheckBoxX AndAlso CType(sender, CheckBoxX).Checked Then
            Call checkControl(False)
        End If
    End Sub
End Class

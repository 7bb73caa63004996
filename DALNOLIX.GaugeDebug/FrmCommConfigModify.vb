''' <summary>
''' Edits the shared serial-link settings held in MyHub.mConfig.mConfigComm. On load it skips all
''' setup in the designer or when no settings object exists. Otherwise it hands that same Config_CIU
''' instance to xCommPortConfig1 and fills the address and delay spinners from it. OK first has the
''' control save the port settings, then copies the spinner values back and closes with OK. Cancel
''' only closes. Because the object is shared by reference, any edits saved into it stay in it after
''' the form closes.
''' </summary>
Public Class FrmCommConfigModify
    Public mComRow As Config_CIU

    Private Sub FrmCommConfigModify_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Me.DesignMode = True Then
            Exit Sub
        End If

        If MyHub.mConfig.mConfigComm Is Nothing Then
            Exit Sub
        End If
        mComRow = MyHub.mConfig.mConfigComm
        xCommPortConfig1.mComRow = mComRow

        With mComRow
            Me.xCIUAddress.Value = .fCIUAddress
            Me.xDelayMSecond.Value = .fDelayMSecond
        End With

        Me.labHelp.Visible = True
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            ' The control saves first so that a FormPartException raised there skips the address
            ' and delay writes and the OK result, leaving the form open after the message.
            xCommPortConfig1.saveData(False)

            With mComRow
                .fCIUAddress = Decimal.ToInt32(Me.xCIUAddress.Value)
                .protocolType = 0
                .fDelayMSecond = Decimal.ToInt32(Me.xDelayMSecond.Value)
            End With

            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex1 As FormPartException
            MsgBox(ex1.Message)
        Catch ex As Exception
            MsgBox("保存数据时出现错误:" & ex.Message, MsgBoxStyle.OkOnly, My.Settings.projectName)
        End Try
    End Sub

    Protected Overridable Sub checkControl(ByVal sender As Object, ByVal e As EventArgs)
        If xCommPortConfig1.checkReady(False) Then
            Me.btnOK.Enabled = True
        Else
            Me.btnOK.Enabled = False
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class

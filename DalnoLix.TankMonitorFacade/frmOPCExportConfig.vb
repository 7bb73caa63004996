''' <summary>
''' Shows whether the OPC server export is enabled, reads the flag from MyHub.mMain.mProperty into
''' the checkbox on load, and writes it back and saves it on OK. Cancel closes without writing the
''' flag. The OK and OPC-config buttons are enabled only if the current user's rights allow them,
''' and the config button opens FrmOPCServerConfig modally.
''' </summary>
Public Class FrmOPCExportConfig

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        With MyHub.mMain.mProperty
            .mOPCServerEnable = xCheckBoxOPC.Checked
            .save()
        End With
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FrmOPCExportConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With MyHub.mMain.mProperty
            xCheckBoxOPC.Checked = .mOPCServerEnable
        End With

        ' Each button's Tag holds the right key passed to checkPurview, so renaming a Tag changes
        ' which right governs that button.
        OK_Button.Enabled = MyHub.mBase.user.myUserRight.checkPurview(CStr(OK_Button.Tag))
        xButtonOPCConfig.Enabled = MyHub.mBase.user.myUserRight.checkPurview(CStr(xButtonOPCConfig.Tag))
    End Sub


    Private Sub xButtonOPCConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonOPCConfig.Click
        Dim ldlg = New FrmOPCServerConfig
        ldlg.ShowDialog()
        ldlg.Close()
    End Sub
End Class

''' <summary>
''' 向导最后一步 for the monitoring host (G is the one for a client).
''' </summary>
Public Class FrmSetupGuideF

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' GuideConfig moves on to guideOver whatever this dialog returns.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class

' Last setup-guide dialog: its button only closes it with OK.
Imports System.Data.SqlClient
Imports Lorvinix.Encrypt
Public Class FrmSetupGuideG

  Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
    Me.DialogResult = Windows.Forms.DialogResult.OK
  End Sub

End Class

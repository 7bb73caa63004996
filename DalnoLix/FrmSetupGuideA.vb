''' <summary>
''' 向导第一步: whether this computer is the monitoring host (server) or a client. Step B lists
''' the modules for that role, and step E ends on F (host) or G (client).
''' </summary>
Public Class FrmSetupGuideA
    Public myGuide As GuideConfig

    Private Sub FrmSetupGuideA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        xIsServer.Checked = MyHub.mBase.mLocalIsServer
        xIsClient.Checked = Not MyHub.mBase.mLocalIsServer
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        MyHub.mBase.mLocalIsServer = xIsServer.Checked
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class

''' <summary>
''' Dialog that closes with OK whichever of its two buttons is clicked, recording in mConfigByScan
''' whether the scan option (True) or the other option (False) was chosen.
''' </summary>
Public Class FMCommAdapter

    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
    End Sub

    Public Property mConfigByScan() As Boolean = False

    Private Sub xConfigByKnow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xConfigByKnow.Click
        Me.mConfigByScan = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub xConfigByScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xConfigByScan.Click
        Me.mConfigByScan = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class

''' <summary>
''' Test form whose load and button click handlers are both empty.
''' </summary>
Public Class FrmTest

    Private Sub FrmTest_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

    End Sub
End Class

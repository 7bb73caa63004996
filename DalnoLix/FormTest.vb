''' <summary>
''' Windows Forms form that subscribes to its own Load event and to the Click event of a binding
''' navigator's save item; neither handler takes any action.
''' </summary>
Public Class FormTest
    Private Sub TabLogsBindingNavigatorSaveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabLogsBindingNavigatorSaveItem.Click

    End Sub

    Private Sub FormTest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class

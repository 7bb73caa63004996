' Two buttons nudge the BarProduct pointer on the gauge's ScaleMain scale up or down by 10, and
' loading the control sets that scale's range to 0 to 100.
Imports DevComponents.Instrumentation

Public Class UserControl1
    Private Sub xAdd_Click(sender As Object, e As EventArgs) Handles xAdd.Click
        Dim BarPrder = xGauge.LinearScales("ScaleMain").Pointers("BarProduct")
        BarPrder.Value += 10

    End Sub

    Private Sub xSub_Click(sender As Object, e As EventArgs) Handles xSub.Click
        Dim BarPrder = xGauge.LinearScales("ScaleMain").Pointers("BarProduct")
        ' This uses the same lookup by name as xAdd_Click, so both buttons move one pointer.
        BarPrder.Value -= 10
    End Sub

    Private Sub UserControl1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        xGauge.LinearScales("ScaleMain").MaxValue = 100
        xGauge.LinearScales("ScaleMain").MinValue = 0
    End Sub
End Class

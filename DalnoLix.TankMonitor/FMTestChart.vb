''' <summary>
''' On load, plots 101 points (0 to 100, y equal to x) into the chart's "Default" series.
''' </summary>
Public Class FMTestChart

    Private Sub FMTestChart_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim xD As Double = 0
        Do While (xD <= 100)
            xChartTem.Series("Default").Points.AddXY(xD, xD)
            xD += 1
        Loop
    End Sub
End Class

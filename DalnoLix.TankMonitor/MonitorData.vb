''' <summary>
''' Holds one level-and-flow reading, stamped with the local time at which it was created.
''' </summary>
Public Class MonitorData
    Public Property mLevel As Double
    Public Property mFlow As Double
    Public Property fSaveTime As DateTime
    Public Sub New(ByVal pLevel As Double, ByVal pFlow As Double)
        mLevel = pLevel
        ' The flow's direction is dropped, so a flow of -2.5 is stored as 2.5.
        mFlow = Math.Abs(pFlow)
        fSaveTime = DateTime.Now
    End Sub
End Class

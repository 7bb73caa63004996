''' <summary>
''' Empty class with no members; it only names a type.
''' </summary>
Public Class GaugeEvent
End Class

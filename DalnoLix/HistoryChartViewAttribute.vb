''' <summary>
''' Marker with no members for fields and properties; only its presence can be detected.
''' </summary>
<AttributeUsage(AttributeTargets.Field Or AttributeTargets.Property)> _
Public Class HistoryChartViewAttribute
    Inherits Attribute

End Class

' Marker attribute that holds no data, so only its presence on a property or field counts.
Imports Lorvinix.Device.Gauge.Contract
Imports Lorvinix.Device.Gauge.Contract.V1
Imports Lorvinix.ShareModule
<AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
Public Class HistoryChartViewAttribute
    Inherits Attribute

    Public Sub New()

    End Sub

End Class

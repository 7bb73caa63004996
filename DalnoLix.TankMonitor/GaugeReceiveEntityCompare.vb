' Compares key/value pairs by the Key's mExtendKey alone, ignoring case under the current culture,
' so pairs with keys "Tank" and "TANK" count as one; the Value is never looked at.
Imports DalnoLix.Entity

Public Class GaugeReceiveEntityCompare
    Implements IEqualityComparer(Of KeyValuePair(Of ATGaugeDataReceiveExtendAttribute, GaugeDataReceiveBase))

    Public Overloads Function Equals(x As KeyValuePair(Of ATGaugeDataReceiveExtendAttribute, GaugeDataReceiveBase), y As KeyValuePair(Of ATGaugeDataReceiveExtendAttribute, GaugeDataReceiveBase)) As Boolean Implements IEqualityComparer(Of KeyValuePair(Of ATGaugeDataReceiveExtendAttribute, GaugeDataReceiveBase)).Equals
        Dim x1 As ATGaugeDataReceiveExtendAttribute = x.Key
        Dim y1 As ATGaugeDataReceiveExtendAttribute = y.Key
        If String.Compare(x1.mExtendKey, y1.mExtendKey, True) = 0 Then Return True
        Return False
    End Function

    Public Overloads Function GetHashCode(obj As KeyValuePair(Of ATGaugeDataReceiveExtendAttribute, GaugeDataReceiveBase)) As Integer Implements IEqualityComparer(Of KeyValuePair(Of ATGaugeDataReceiveExtendAttribute, GaugeDataReceiveBase)).GetHashCode
        ' Uses the same current-culture, case-insensitive rule as Equals, so pairs that compare
        ' equal also hash equal.
        Return StringComparer.CurrentCultureIgnoreCase.GetHashCode(obj.Key.mExtendKey)
    End Function
End Class

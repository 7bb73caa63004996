' Holds per-item settings that are written to JSON only through JsonProperty-marked properties.
' Each property carries a display-name attribute with a resource key and RSProtocol as its type
' argument.
Imports Lorvinix.ShareModule
Imports Newtonsoft.Json

<Serializable()>
<JsonObject(MemberSerialization.OptIn)>
Public Class ModbusItemExtend

    <SRDisplayName(GetType(RSProtocol), "rUnitConversionID")>
    <JsonProperty()>
    Public Property mUnitConvertID As Integer

    <SRDisplayName(GetType(RSProtocol), "rExcludedFromScanning")>
    <JsonProperty()>
    Public Property mExcludeFromCycle As Boolean

    <SRDisplayName(GetType(RSProtocol), "rCycleItem")>
    <JsonProperty()>
    Public Property mCycle As Boolean

    <SRDisplayName(GetType(RSProtocol), "rGeneratedFromEntity")>
    <JsonProperty()>
    Public Property mCreateFromEntityDefind As Boolean

    <SRDisplayName(GetType(RSProtocol), "rDisplayHeader")>
    <JsonProperty()>
    Public Property mTitle As String
End Class

Public Class RSProtocol

End Class

' Defines Modbus extension settings with opt-in JSON serialization, so only the JsonProperty flag
' is written; the server and client subclasses add no members.
Imports Newtonsoft.Json

<JsonObject(MemberSerialization.OptIn)>
Public Class ModbusExtendBase
    Inherits CommExtendBase

    <JsonProperty()> Public mFilterRollbackCommand As Boolean 'false即不过滤
End Class

<Newtonsoft.Json.JsonObject((Newtonsoft.Json.MemberSerialization.OptIn))>
Public Class ModbusServerExtendBase
    Inherits ModbusExtendBase
End Class

<Newtonsoft.Json.JsonObject((Newtonsoft.Json.MemberSerialization.OptIn))>
Public Class ModbusClientExtendBase
    Inherits ModbusExtendBase

End Class

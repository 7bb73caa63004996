' JSON extension payload for an alarm, holding a list of user-defined handling fields, each
' carrying a string value.
Imports Lorvinix.DBProxy
Imports Newtonsoft.Json

<JsonObject(MemberSerialization.OptIn)>
Public Class Data_Alarm_Extend
    Inherits ExtendBase

    ''' <summary>
    ''' Not initialized here, so it is Nothing until assigned or deserialized.
    ''' </summary>
    <JsonProperty()>
    Public Property mDealingFieldUserDefineList As List(Of Data_Alarm_Extend_UserDefineDealingField)

End Class

<JsonObject(MemberSerialization.OptIn)>
Public Class Data_Alarm_Extend_UserDefineDealingField
    Inherits AlarmUserDefineDealingField

    <JsonProperty()>
    Public Property mValue As String

End Class

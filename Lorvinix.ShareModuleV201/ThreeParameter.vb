' Holds three typed values that are serializable and marked for JSON. With OptIn, Json.NET writes
' exactly the three JsonProperty fields, and the empty constructor leaves each at its type
' default.
Imports Newtonsoft.Json

<Serializable()>
<JsonObject(MemberSerialization.OptIn)>
Public Class ThreeParameter(Of T1, T2, T3)

    <JsonProperty()>
    Public mValue1 As T1

    <JsonProperty()>
    Public mValue2 As T2

    <JsonProperty()>
    Public mValue3 As T3

    Public Sub New()

    End Sub

    Public Sub New(ByVal pValue1 As T1, ByVal pValue2 As T2, ByVal pValue3 As T3)

        mValue1 = pValue1
        mValue2 = pValue2
        mValue3 = pValue3

    End Sub

End Class

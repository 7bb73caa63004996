' Two-value counterpart of ThreeParameter. OptIn JSON writes just the two marked fields, and the
' empty constructor leaves them at defaults.
Imports Newtonsoft.Json

<Serializable()>
<JsonObject(MemberSerialization.OptIn)>
Public Class TwoParameter(Of T1, T2)

    <JsonProperty()>
    Public mValue1 As T1

    <JsonProperty()>
    Public mValue2 As T2

    Public Sub New()

    End Sub

    Public Sub New(ByVal pValue1 As T1, ByVal pValue2 As T2)

        mValue1 = pValue1
        mValue2 = pValue2

    End Sub

End Class

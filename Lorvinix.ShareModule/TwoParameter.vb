' Holds two typed values as public fields; the parameterless constructor leaves both at their
' defaults, and opt-in Json.NET serialisation handles only the two marked fields.
Imports Newtonsoft.Json

Namespace Lorvinix.ShareModule
    ''' <summary>
    ''' 持有2个参数, Json可用
    ''' </summary>
    <Serializable(), JsonObject(MemberSerialization.OptIn)>
    Public Class TwoParameter(Of T1, T2)

        <JsonProperty()>
        Public mValue1 As T1
        <JsonProperty()>
        Public mValue2 As T2

        Public Sub New()
        End Sub
        Public Sub New(pValue1 As T1, pValue2 As T2)
            Me.mValue1 = pValue1
            Me.mValue2 = pValue2
        End Sub

    End Class
End Namespace

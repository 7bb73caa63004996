' Wraps a single value for serialisation; opt-in Json.NET serialisation writes and reads only
' mValue, the one field marked JsonProperty.
Imports Newtonsoft.Json

Namespace Lorvinix.ShareModule
    ''' <summary>
    ''' 一个参数, Json可用
    ''' </summary>
    <Serializable(), JsonObject(MemberSerialization.OptIn)> _
    Public Class OneParameter(Of T)

        <JsonProperty()>
        Public mValue As T

        Public Sub New()
        End Sub
        Public Sub New(pValue As T)
            mValue = pValue
        End Sub

    End Class

End Namespace

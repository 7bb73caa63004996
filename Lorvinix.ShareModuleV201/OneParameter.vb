' Wraps a single value of any type so Json.NET serializes only mValue.
Imports Newtonsoft.Json

''' <summary>
''' 一个变量的值类
''' </summary>
<Serializable(), JsonObject(MemberSerialization.OptIn)>
Public Class OneParameter(Of T)
    <JsonProperty()> Public mValue As T

    Public Sub New()
    End Sub

    Public Sub New(ByVal pValue As T)
        mValue = pValue
    End Sub
End Class

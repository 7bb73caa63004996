' Holds the serializable definition of one ribbon tab: its group, name, caption, position and the
' ribbon bars placed on it.
Imports Newtonsoft.Json

<Serializable()> _
<JsonObject(MemberSerialization.OptIn)>
Public Class RibbonTabDefine
    <JsonProperty>
    Public Property mGroup As String
    <JsonProperty>
    Public Property mName As String
    <JsonProperty>
    Public Property mText As String
    ''' <summary>
    ''' Stays -1 unless a caller sets it; UICreateDefine gives its default tab 7.
    ''' </summary>
    <JsonProperty>
    Public Property mPosition As Integer = -1

    <JsonProperty>
    Public Property mRibbonBar As New List(Of RibbonBarDefine)

    Public Sub New()

    End Sub
    Public Sub New(pName As String, pText As String)
        Me.New()
        Me.mName = pName
        Me.mText = pText
    End Sub
End Class

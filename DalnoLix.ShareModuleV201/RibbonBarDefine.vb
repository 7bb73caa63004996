' Holds the JSON- and binary-serializable definition of one ribbon bar: its name, an optional
' title, and the controls it contains.
Imports Newtonsoft.Json

<Serializable()> _
<JsonObject(MemberSerialization.OptIn)>
Public Class RibbonBarDefine
    <JsonProperty>
    Public Property mName As String
    <JsonProperty>
    Public Property mTitleVisible As Boolean
    <JsonProperty>
    Public Property mText As String

    <JsonProperty>
    Public Property mBaseItem As New List(Of ControlDefine)

    Public Sub New()

    End Sub
    ''' <summary>
    ''' The name-only constructor hides the title, and the two-argument form shows it with the given
    ''' text.
    ''' </summary>
    Public Sub New(pName As String)
        Me.New()
        Me.mName = pName
        Me.mTitleVisible = False
    End Sub
    Public Sub New(pName As String, pText As String)
        Me.New(pName)
        Me.mTitleVisible = True
        Me.mText = pText

    End Sub
End Class

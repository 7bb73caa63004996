' Describes one command item for the user interface as a tree that can be written to JSON: each
' node holds a control type, name, text, symbol, image settings, colours, a command parameter, a
' tag and a list of child nodes. Because serialization is opt-in, only properties marked
' JsonProperty are written.
Imports Newtonsoft.Json
Imports DevComponents.DotNetBar

<Serializable()>
<JsonObject(MemberSerialization.OptIn)>
Public Class ControlDefine

    Public Sub New()
        ' Every constructor runs this one, either directly or through a chain, so mSubItem starts
        ' as an empty list and never as Nothing.
        mSubItem = New List(Of ControlDefine)

    End Sub

    Public Sub New(ByVal pControlType As String, ByVal pName As String, ByVal pText As String)
        Me.New
        mControlType = pControlType
        mName = pName
        mText = pText
    End Sub

    Public Sub New(ByVal pName As String, ByVal pText As String)
        ' This form fixes the control type to "ButtonItem", so a caller only supplies the name and
        ' the text.
        Me.New("ButtonItem", pName, pText)
    End Sub
    <JsonProperty>
    Public Property mControlType As String

    <JsonProperty>
    Public Property mName As String
    <JsonProperty>
    Public Property mText As String
    <JsonProperty>
    Public Property mSymbol As String


    <JsonProperty>
    Public Property mSymbolSize As Single
    <JsonProperty>
    Public Property mImagePosition As DevComponents.DotNetBar.eImagePosition

    <JsonProperty>
    Public Property mBackColor As Drawing.Color
    <JsonProperty>
    Public Property mForeColor As Drawing.Color
    <JsonProperty>
    Public Property mImageFile As String
    <JsonProperty>
    Public Property mImageFixedSize As Drawing.Size

    <JsonProperty>
    Public Property mCommandParameter As String
    <JsonProperty>
    Public Property mSubItem As List(Of ControlDefine)

    <JsonProperty>
    Public Property mTag As String
End Class

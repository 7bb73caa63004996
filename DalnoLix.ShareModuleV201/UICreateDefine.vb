' Describes the UI a module contributes as serializable data: its own ribbon tabs with their bars,
' a list of tab group names, a default tab and a status bar. Callers add tabs through
' addNewRibbonTab and then fill each returned tab's bar list.
Imports Newtonsoft.Json

<Serializable()>
<JsonObject(MemberSerialization.OptIn)>
Public Class UICreateDefine
    <JsonProperty>
    Public Property mKeyName As String

    Public Sub New()
        ' The parameterless constructor supplies a default tab with a fixed name, caption, group
        ' and position, plus an empty status bar; these defaults remain wherever deserialized JSON
        ' leaves them out.
        Me.mDefaultRibbonTab = New RibbonTabDefine
        With Me.mDefaultRibbonTab
            .mName = "xUICreateDefineDefaultRibbonTab"
            .mText = "插件功能"
            .mGroup = "xRibbonGroupAddIns"
            .mPosition = 7
        End With

        Me.mStatusBar = New RibbonBarDefine
    End Sub

    <JsonProperty>
    Public Property mTabGroupList As New List(Of String)
    <JsonProperty>
    Public Property mRibbonTabList As New List(Of RibbonTabDefine)
    Public Function addNewRibbonTab(pName As String, pText As String) As RibbonTabDefine
        ' Returns the created tab so the caller can keep filling it after it is already in the
        ' list.
        Dim tTab As New RibbonTabDefine(pName, pText)
        mRibbonTabList.Add(tTab)
        Return tTab
    End Function
    <JsonProperty>
    Public Property mDefaultRibbonTab As RibbonTabDefine
    <JsonProperty>
    Public Property mStatusBar As RibbonBarDefine

End Class

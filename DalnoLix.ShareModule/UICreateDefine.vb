' Describes, as Json-serializable data, the ribbon tabs, ribbon bars and controls that a
' functional unit adds to a DotNetBar user interface. UICreateDefine holds tab group names, a list
' of tabs, a default tab and a status bar. Each RibbonTabDefine holds bars, each RibbonBarDefine
' holds controls, and each ControlDefine can nest sub-controls, so the definitions form a tree.
' Because of the OptIn setting, only members marked JsonProperty are serialized. A control's type
' and a tab's position are stored as a string and an integer, not as DotNetBar objects.
Imports DevComponents.DotNetBar
Imports Newtonsoft.Json

''' <summary>定义一个软件的单元功能</summary>
<Serializable>
<JsonObject(MemberSerialization.OptIn)>
Public Class UICreateDefine
    <JsonProperty()>
    Public Property mKeyName As String

    ''' <summary>
    ''' Member initializers run before this body, so mDefaultRibbonTab already exists here. The enum
    ''' position is stored as its Int32 value. Json deserialization also runs this constructor and
    ''' then overwrites these defaults with any values present in the data.
    ''' </summary>
    Public Sub New()
        mDefaultRibbonTab.mName = "xUICreateDefineDefaultRibbonTab"
        mDefaultRibbonTab.mText = "插件功能"
        mDefaultRibbonTab.mGroup = "xRibbonGroupAddIns"
        mDefaultRibbonTab.mPosition = eRibbonTabPosition.AddInMainMenu

    End Sub

    ''' <summary>定义TabGroup</summary>
    <JsonProperty()>
    Public Property mTabGroupList As New List(Of String)

    ''' <summary>定义RibbonTab</summary>
    <JsonProperty()>
    Public Property mRibbonTabList As New List(Of RibbonTabDefine)

    ''' <summary>
    ''' Returns the instance it added, so the caller can go on to fill that tab's bars.
    ''' </summary>
    Public Function addNewRibbonTab(pName As String, pText As String) As RibbonTabDefine
        Dim vRibbonTab As New RibbonTabDefine(pName, pText)
        mRibbonTabList.Add(vRibbonTab)
        Return vRibbonTab
    End Function

    ''' <summary>默认Ribbon</summary>
    <JsonProperty()>
    Public Property mDefaultRibbonTab As New RibbonTabDefine()



    ''' <summary>状态栏</summary>
    <JsonProperty()>
    Public Property mStatusBar As New RibbonBarDefine()


End Class

''' <summary>定义一个RibbonTab</summary>
<Serializable>
<JsonObject(MemberSerialization.OptIn)>
Public Class RibbonTabDefine

    Sub New()
    End Sub

    Sub New(pName As String, pText As String)
        Me.New()
        mName = pName
        mText = pText
    End Sub

    ''' <summary>用于控制是否显示，当目标系统没有这个组时，RibbonTab不会显示，下面所有的内容将丢失</summary>
    <JsonProperty()>
    Public Property mGroup As String

    <JsonProperty()>
    Public Property mName As String
    <JsonProperty()>
    Public Property mText As String

    ''' <summary>ValueType=<see cref="eRibbonTabPosition"/></summary>
    <JsonProperty()>
    Public Property mPosition As Int32 = -1


    ''' <summary>RibbonBar</summary>
    <JsonProperty()>
    Public Property mRibbonBar As New List(Of RibbonBarDefine)()

End Class

''' <summary>定义一个RibbonBar</summary>
<Serializable>
<JsonObject(MemberSerialization.OptIn)>
Public Class RibbonBarDefine
    Public Sub New()

    End Sub

    Public Sub New(pName As String)
        Me.New()
        mName = pName
        mTitleVisible = False
    End Sub

    ''' <summary>
    ''' Chains to the one-name constructor, which sets mTitleVisible to False, then turns it back
    ''' on. A bar therefore shows a title only when text is given.
    ''' </summary>
    Public Sub New(pName As String, pText As String)
        Me.New(pName)
        mTitleVisible = True
        mText = pText
    End Sub

    <JsonProperty()>
    Public Property mName As String

    <JsonProperty()>
    Public Property mTitleVisible As Boolean
    <JsonProperty()>
    Public Property mText As String


    <JsonProperty()>
    Public Property mBaseItem As New List(Of ControlDefine)

End Class

''' <summary>定义一个单元功能</summary>
<Serializable>
<JsonObject(MemberSerialization.OptIn)>
Public Class ControlDefine
    Public Sub New()

    End Sub
    Public Sub New(pControlType As String, pName As String, pText As String)
        Me.New()
        Me.mControlType = pControlType
        Me.mName = pName
        Me.mText = pText
    End Sub
    ''' <summary>
    ''' Defaults the control type to "ButtonItem".
    ''' </summary>
    Public Sub New(pName As String, pText As String)
        Me.New("ButtonItem", pName, pText)
    End Sub

    ''' <summary>ControlType，取值范围为<see cref="DevComponents.DotNetBar.BaseItem"/>子类的名称，原则上应该是ButtonItem与LabelItem</summary>
    <JsonProperty()>
    Public Property mControlType As String

    <JsonProperty()>
    Public Property mName As String
    <JsonProperty()>
    Public Property mText As String

    <JsonProperty()>
    Public Property mSymbol As String
    <JsonProperty()>
    Public Property mSymbolSize As Single

    <JsonProperty()>
    Public Property mImagePosition As eImagePosition
    <JsonProperty()>
    Public Property mBackColor As Color
    <JsonProperty()>
    Public Property mForeColor As Color


    <JsonProperty()>
    Public Property mImageFile As String
    <JsonProperty()>
    Public Property mImageFixedSize As Size
    <JsonProperty()>
    Public Property mCommandParameter As String


    ''' <summary>
    ''' Child controls of the same type, letting a control definition nest to any depth.
    ''' </summary>
    <JsonProperty()>
    Public Property mSubItem As New List(Of ControlDefine)
    <JsonProperty()>
    Public Property mTag As String

End Class

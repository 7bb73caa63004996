' Serializable description of a module's ribbon UI. A UICreateDefine holds tab group names, ribbon
' tabs, a fallback tab and a status bar. Each RibbonTabDefine holds ribbon bars, and each
' RibbonBarDefine holds control definitions that can nest through mSubItem. Every class uses
' opt-in JSON, so only members marked JsonProperty are written. Every list is created when the
' object is built, so callers can add to it without a null check.
Imports System.Collections.Generic
Imports System.Drawing


<Serializable(), Newtonsoft.Json.JsonObjectAttribute(Newtonsoft.Json.MemberSerialization.OptIn)> _
Public Class UICreateDefine
    ''' <summary>
    ''' mKeyName has no default and stays Nothing until it is assigned.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mKeyName As String
    Public Sub New()
    End Sub
    ''' <summary>
    ''' 整个程序模块的菜单组
    ''' </summary>
    ''' <remarks></remarks>
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mTabGroupList As List(Of String) = New List(Of String)
    ''' <summary>
    ''' 注册在本程序内部的ribbon菜单列表
    ''' </summary>
    ''' <remarks></remarks>
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mRibbonTabList As List(Of RibbonTabDefine) = New List(Of RibbonTabDefine)
    ''' <summary>
    ''' Builds the tab, appends it to mRibbonTabList and returns it so the caller can fill in its
    ''' bars. Duplicate names are not checked, so two calls with the same name add two tabs.
    ''' </summary>
    Public Function addNewRibbonTab(ByVal pName As String, ByVal pText As String) As RibbonTabDefine
        Dim tb As New RibbonTabDefine(pName, pText)
        mRibbonTabList.Add(tb)
        Return tb
    End Function
    ''' <summary>
    ''' 当在此窗口上新建了这个窗口，并且没有选择任何一个菜单的时候默认的菜单项
    ''' </summary>
    ''' <remarks></remarks>
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mDefaultRibbonTab As RibbonTabDefine = New RibbonTabDefine With {.mName = "xUICreateDefineDefaultRibbonTab", .mText = "插件功能", .mGroup = "xRibbonGroupAddIns", .mPosition = 7}
    ''' <summary>
    ''' 最下面的状态栏
    ''' </summary>
    ''' <remarks></remarks>
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mStatusBar As RibbonBarDefine = New RibbonBarDefine

End Class
''' <summary>
''' A tab; mGroup names the group it belongs to.
''' </summary>
<Serializable(), Newtonsoft.Json.JsonObjectAttribute(Newtonsoft.Json.MemberSerialization.OptIn)> _
Public Class RibbonTabDefine
    ''' <summary>
    ''' 所属的分组
    ''' </summary>
    ''' <remarks></remarks>
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mGroup As String
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mName As String
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mText As String
    ''' <summary>
    ''' mPosition starts at -1 unless set; the fallback tab in UICreateDefine uses 7.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mPosition As Integer = -1
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mRibbonBar As List(Of RibbonBarDefine) = New List(Of RibbonBarDefine)
    Public Sub New()
    End Sub
    Public Sub New(ByVal pName As String, ByVal pText As String)
        ' Chains to the parameterless constructor and then sets the name and text, leaving mGroup
        ' Nothing.
        Me.New()
        mName = pName
        mText = pText
    End Sub
End Class
''' <summary>
''' A bar of controls; whether the title shows depends on which constructor is used.
''' </summary>
<Serializable(), Newtonsoft.Json.JsonObjectAttribute(Newtonsoft.Json.MemberSerialization.OptIn)> _
Public Class RibbonBarDefine
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mName As String
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mTitleVisible As Boolean
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mText As String
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mBaseItem As List(Of ControlDefine) = New List(Of ControlDefine)
    Public Sub New()
    End Sub
    ''' <summary>
    ''' The one-name form hides the title. For example, New RibbonBarDefine("bar1") gives
    ''' mTitleVisible False and mText Nothing.
    ''' </summary>
    Public Sub New(ByVal pName As String)
        Me.New()
        mName = pName
        mTitleVisible = False
    End Sub
    Public Sub New(ByVal pName As String, ByVal pText As String)
        ' Runs the one-name constructor first, so its False is replaced with True below. For
        ' example, ("bar1", "Tools") ends up with the title visible and showing "Tools".
        Me.New(pName)
        mTitleVisible = True
        mText = pText
    End Sub
End Class

''' <summary>
''' One ribbon item. mControlType is a type name held as a string, and mSubItem lets items nest to
''' any depth.
''' </summary>
<Serializable(), Newtonsoft.Json.JsonObjectAttribute(Newtonsoft.Json.MemberSerialization.OptIn)> _
Public Class ControlDefine
    ''' <summary>
    ''' 控件功能类型，目前有如下
    ''' ButtonItem 按钮
    ''' LabelItem 标签
    ''' </summary>
    ''' <remarks></remarks>
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mControlType As String
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mName As String
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mText As String
    ''' <summary>
    ''' 一个单一字符串，设定后显示为图标字符串。如果设定为空白字符串，将使用ImagePath，如果设定Image的时候，如果image为空白，也使用image代替
    ''' </summary>
    ''' <remarks></remarks>
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mSymbol As String
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mSymbolSize As Single
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mImagePosition As DevComponents.DotNetBar.eImagePosition
    ''' <summary>
    ''' The Color and Size members default to Color.Empty and a zero size until they are assigned.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mBackColor As Color
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mForeColor As Color
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mImageFile As String
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mImageFixedSize As Size
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mCommandParameter As String
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mSubItem As List(Of ControlDefine) = New List(Of ControlDefine)
    ''' <summary>
    ''' 这个东西目前主要拿来判断控件的用户权限的，会按照这个字符串来判断是否有相关的权限
    ''' </summary>
    ''' <remarks></remarks>
    <Newtonsoft.Json.JsonProperty()> _
    Public Property mTag As String
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Fills in the type, name and text; the symbol, image, colour and tag members keep their
    ''' defaults.
    ''' </summary>
    Public Sub New(ByVal pControlType As String, ByVal pName As String, ByVal pText As String)
        Me.New()
        mControlType = pControlType
        mName = pName
        mText = pText
    End Sub
    Public Sub New(ByVal pName As String, ByVal pText As String)
        ' Defaults the type to ButtonItem. For example, New ControlDefine("btnSave", "Save") gives
        ' mControlType "ButtonItem".
        Me.New("ButtonItem", pName, pText)
    End Sub
End Class

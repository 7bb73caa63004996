Imports Newtonsoft.Json

''' <summary>
''' 用户自定义处理字段
''' </summary>
<JsonObject(MemberSerialization.OptIn)>
Public Class AlarmUserDefineDealingField
    ''' <summary>
    ''' 字段名
    ''' </summary>
    ''' <returns></returns>
    <JsonProperty()>
    Public Property mName As String
    ''' <summary>
    ''' 数据类型
    ''' </summary>
    ''' <returns></returns>
    <JsonProperty()>
    Public Property mType As String
    ''' <summary>
    ''' 是否必填
    ''' </summary>
    ''' <returns></returns>
    <JsonProperty()>
    Public Property mRequired As Boolean
    ''' <summary>
    ''' 说明
    ''' </summary>
    ''' <returns></returns>
    <JsonProperty()>
    Public Property mInfo As String

    ''' <summary>
    ''' Defaults keep the strings non-null when serialized, so a new field is an optional "string"
    ''' field, because mRequired stays False.
    ''' </summary>
    Public Sub New()
        mInfo = ""
        mName = ""
        mType = "string"
    End Sub
End Class

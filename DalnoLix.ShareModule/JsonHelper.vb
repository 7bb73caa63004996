Imports Newtonsoft.Json

Public Class JsonHelper

    ''' <summary>
    ''' 序列化成Json字符串
    ''' </summary>
    ''' <typeparam name="T">序列化类型</typeparam>
    ''' <param name="pObject">序列化对象</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function toSerialize(Of T As New)(pObject As T) As String
        ' The New constraint also applies here, so only types with a public parameterless
        ' constructor can be serialized.
        Return JsonConvert.SerializeObject(pObject)
    End Function

    ''' <summary>
    ''' 把Json字符串转成对象
    ''' </summary>
    ''' <typeparam name="T">转换类型</typeparam>
    ''' <param name="pJsonString">对象的Json字符串</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function toDeserialize(Of T As New)(pJsonString As String) As T
        ' The New constraint limits T to types with a public parameterless constructor.
        Return JsonConvert.DeserializeObject(Of T)(pJsonString)
    End Function

End Class

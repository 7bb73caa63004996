''' <summary>
''' 全局变量管理接口
''' </summary>
Public Interface IGlobalProperty

    ''' <summary>
    ''' 获取一个string型的全局变量,如果没有返回默认值
    ''' </summary>
    Function getStringPropertyByName(ByVal pName As String, Optional ByVal pDefaultValue As String = "") As String

    ''' <summary>
    ''' 获取一个object型的全局变量,如果没有返回默认值
    ''' </summary>
    Function getObjectPropertyByName(ByVal pName As String, Optional ByVal pDefaultValue As Object = Nothing) As Object

    ''' <summary>
    ''' 获取一个Boolean型的全局变量,如果没有返回默认值
    ''' </summary>
    Function getBooleanPropertyByName(ByVal pName As String, Optional ByVal pDefaultValue As Boolean = False) As Boolean

End Interface

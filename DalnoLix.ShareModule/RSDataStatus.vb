''' <summary>
''' 进行 RS 的错误 代码的解析
''' </summary>
''' <remarks></remarks>
Public Class RSDataStatus

End Class

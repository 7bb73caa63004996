''' <summary>
''' 巡视命令：命令字符串，以及本轮能否执行
''' </summary>
Public Class PatrolCommandData
    Public mCommand As String
    Public mCanRun As Boolean
End Class

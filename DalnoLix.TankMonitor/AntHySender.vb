Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Base
Imports DalnoLix.Entity

''' <summary>
''' 按练安合要求向安徽黄山发送数
''' </summary>
''' <remarks></remarks>
Public Class AntHySender
    Inherits CICompareBase
    
End Class

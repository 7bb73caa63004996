Imports Lorvinix
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.Base

''' <summary>
''' 实现模块内通用的枚举
''' </summary>
''' <remarks></remarks>
Public Class ShareEnumDefind

End Class

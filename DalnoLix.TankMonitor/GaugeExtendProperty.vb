' Stores custom settings for one gauge through PropertyBase, keyed by the gauge GID given to the
' constructor.
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy
Imports DalnoLix.Base
''' <summary>
''' 仪器的扩展属性 - 用于存储仪表自定义的设置
''' </summary>
Public Class GaugeExtendProperty
    Inherits PropertyBase

    Private _GaugeGID As Guid

    ''' <summary>
    ''' 查看源码的程序员请注意
    ''' 此函数是接口函数
    ''' 派生请继承
    ''' 外部请调用
    ''' </summary>
    Public Function copyTo(pNewGid As System.Guid) As GaugeExtendProperty
        Return Nothing
    End Function

#Region "构造函数"
    Public Sub New(pGaugeID As Guid)
        _GaugeGID = pGaugeID
    End Sub

    ''' <summary>
    ''' Sets mPropertyClass to the gauge GID, then calls load, which is empty here.
    ''' </summary>
    Public Overrides Sub init()
        Me.mPropertyClass = _GaugeGID
        Me.load()
    End Sub
#End Region

#Region "读取与保存"

    Public Overrides Sub load()

    End Sub

    ''' <summary>
    ''' 保存配置到DB
    ''' </summary>
    Public Overloads Sub save(ByVal pSubKey As String)
        save()
    End Sub

    ''' <summary>
    ''' Writes through the base saveToDB, then signals a change with an empty property name; the
    ''' subkey overload ignores its key.
    ''' </summary>
    Public Overrides Sub save()
        MyBase.saveToDB()
        Me.SendPropertyChanged("")
    End Sub

#End Region

End Class

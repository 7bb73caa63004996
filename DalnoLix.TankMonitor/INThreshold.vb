' Pairs the threshold settings entity, which only reuses ET.ConfigThreshold, with its data access
' class, which targets MySQL rather than SQL Server.
Imports Lorvinix.DBProxy.DBArmor
''' <summary>
''' 阈值设置
''' </summary>
Partial Public Class ETConfigThreshold
    Inherits ET.ConfigThreshold
    Public Sub New()
        MyBase.New()
    End Sub

End Class
''' <summary>
''' 阈值设置
''' </summary>
Partial Public Class DAConfigThreshold
    Inherits DbArmorBase(Of ETConfigThreshold)
    Public Sub New()
        MyBase.New(mBase.SupportDb.MySQL, mBase.connectionString)
    End Sub
End Class

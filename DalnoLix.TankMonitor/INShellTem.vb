' Provides SQL Server data access for shell temperature settings, plus an event argument type that
' carries one such settings entity to handlers.
Imports Lorvinix.DBProxy.DBArmor
''' <summary>
''' 罐体温度配置
''' </summary>
Public Class DAConfigShellTemperature
    Inherits DbArmorBase(Of ETConfigShellTemperature)
    Public Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub
End Class
Public Class ShellTemEventArgs
    Inherits EventArgs
    Public mValue As ETConfigShellTemperature
    Public Sub New(pValue As ETConfigShellTemperature)
        mValue = pValue
    End Sub
End Class

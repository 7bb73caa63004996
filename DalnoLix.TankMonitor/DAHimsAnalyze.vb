' Provides SQL Server data access for ETHimsAnalyze records through the hub's shared connection
' string.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor

Public Class DAHimsAnalyze
    Inherits DbArmorBase(Of DalnoLix.Entity.ETHimsAnalyze)

    Sub New()
        MyBase.New(SupportDb.sqlServer, MyHub.mBase.connectionString)
    End Sub
End Class

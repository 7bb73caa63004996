' Data-access class for shell-temperature configuration rows, which are read and written through
' the DbArmorBase machinery on the shared SQL Server connection.
Imports System
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.Linq

Public Class DAShellTemperature
    Inherits DbArmorBase(Of ETConfigShellTemperature)

    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As ETConfigShellTemperature
        Return New ETConfigShellTemperature()
    End Function

    Public Sub New()
        MyBase.New(Lorvinix.DBProxy.SupportDb.sqlServer, MyHub.mBase.connectionString)
    End Sub

End Class

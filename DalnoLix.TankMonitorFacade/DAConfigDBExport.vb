Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' Access to the database export's field map (TMF_DBExport_Config): one row per tank data property
''' and target column.
''' </summary>
Public Class DAConfigDBExport
    Inherits DbArmorBase(Of ETConfigDBExport)

    Public Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub

    Public Overrides Function getEmptyData(Optional ByVal pCreaterType As Object = Nothing) As ETConfigDBExport
        Return New ETConfigDBExport
    End Function
End Class

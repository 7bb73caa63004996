''' <summary>
''' Builds unopened Entity Framework connections to SQL Server; each shortcut passes a fixed
''' entity-space name to getEntityConnection, which forms the model metadata paths from that name.
''' </summary>
Public Class EntityHelper


    Public Shared Function getEntityConnection(ByVal pEntitySpace As String) As System.Data.EntityClient.EntityConnection
        Dim mConBuilder As New System.Data.EntityClient.EntityConnectionStringBuilder
        mConBuilder.Metadata = String.Format("res://*/{0}.csdl|res://*/{0}.ssdl|res://*/{0}.msl", pEntitySpace)
        mConBuilder.Provider = "System.Data.SqlClient"
        ' Every entity space uses the same SQL connection string from MyHub.mBase.
        mConBuilder.ProviderConnectionString = MyHub.mBase.connectionString
        ' A new connection is returned on each call; the caller opens and disposes it.
        Return New System.Data.EntityClient.EntityConnection(mConBuilder.ConnectionString)

    End Function

    Public Shared Function getTMEntityConnection() As System.Data.EntityClient.EntityConnection
        Return getEntityConnection("Entity.TankMonitor")
    End Function


    Public Shared Function getGAEntityConnection() As System.Data.EntityClient.EntityConnection
        Return getEntityConnection("Entity.GaugeAccess")
    End Function

    Public Shared Function getBTEntityConnection() As System.Data.EntityClient.EntityConnection
        Return getEntityConnection("Entity.Base_Tank")
    End Function

End Class

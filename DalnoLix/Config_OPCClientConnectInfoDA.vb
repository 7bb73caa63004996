' Data access for OPC client connection rows on SQL Server. Unlike the other port DAs, it sets no
' table name and does not override getEmptyData.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' Config_OPCClient 数据存储
''' </summary>
''' <remarks></remarks>
Public Class Config_OPCClientConnectInfoDA
    Inherits DbArmorBase(Of Config_OPCClientConnectInfo)

    Public Sub New()
        MyBase.New(SupportDb.SQLSERVER, MyHub.mBase.connectionString)
    End Sub




End Class

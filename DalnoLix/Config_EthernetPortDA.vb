' Data access for Ethernet port settings kept in the Config_TCPIPPort table on SQL Server.
' getEmptyData gives the base class a new, blank Config_EthernetPort.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' Config_TCPIPPort 数据管理
''' </summary>
''' <remarks></remarks>
Public Class Config_EthernetPortDA
    Inherits DbArmorBase(Of Config_EthernetPort)

    Public Sub New()
        MyBase.New(SupportDb.SQLSERVER, MyHub.mBase.connectionString)
        mTableName = "Config_TCPIPPort"
    End Sub


    Public Overrides Function getEmptyData(Optional ByVal pCreaterValue As Object = Nothing) As Config_EthernetPort
        Return New Config_EthernetPort
    End Function

End Class

' Data access for serial port settings in the Config_SerialPort table on SQL Server. getEmptyData
' gives the base class a new, blank Config_SerialPort.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' Config_SerialPort 数据管理
''' </summary>
''' <remarks></remarks>
Public Class Config_SerialPortDA
    Inherits DbArmorBase(Of Config_SerialPort)

    Public Sub New()
        MyBase.New(SupportDb.SQLSERVER, MyHub.mBase.connectionString)
        mTableName = "Config_SerialPort"
    End Sub

    Public Overrides Function getEmptyData(Optional ByVal pCreaterValue As Object = Nothing) As Config_SerialPort
        Return New Config_SerialPort
    End Function


End Class

' Holds a named template of a Modbus item in its own table, picked by default type and gauge type,
' which share one condition. cloneFrom copies a source item into the template and then gives it a
' fresh GID, so saving it does not reuse the source's key.
Imports Lorvinix.DBProxy.DBArmor

Imports DalnoLix.Contracts.TankMonitor

Imports System.ComponentModel

<DBTable("TM_ModbusRequest_Config_Default")>
Public Class ModbusItemDefault
    Inherits ModbusItem
    <DisplayName("Default type"), DBField, DBCondition("mDefaultType"), DBReadSubset("DefaultTypeSubset")>
    Public Property mDefaultType As String

    <DisplayName("Gauge type")>
	<DBField, DBCondition("mDefaultType")>
    Public Property mGaugeType As EnumGaugeClass
    Public Sub cloneFrom(pClone As ModbusItem)
        pClone.cloneTo(Me)
        Me.fGID = Guid.NewGuid()
    End Sub
    Public Overrides Function ToString() As String
        Return Me.mDefaultType
    End Function
End Class

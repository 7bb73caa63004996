' Serial Modbus RTU variant whose constructor just hands its identifier and manager to
' ProtocolModbusRTU.
Imports DalnoLix.TankMonitor

Public Class LNGProtocolModbusRTU
	Inherits ProtocolModbusRTU

#Region "Constructors"

	Public Sub New(ByVal pGID As Guid, pManager As TankProtocolManager)
		MyBase.New(pGID, pManager)

	End Sub

#End Region

End Class

' Adds no behaviour to ProtocolModbusRTU; its constructor forwards the id and manager unchanged.
Imports DalnoLix.Entity

Public Class LNGProtocolModbusRTU
	Inherits ProtocolModbusRTU

	Public Sub New(pGID As Guid, pManager As TankProtocolManager)
		MyBase.New(pGID, pManager)
	End Sub
End Class

' Adds no behaviour to ProtocolModbusTCP; its constructor forwards the id and manager unchanged.
Imports DalnoLix.Entity

Public Class LNGProtocolModbusTcp
	Inherits ProtocolModbusTCP

	Public Sub New(pGID As Guid, pManager As TankProtocolManager)
		MyBase.New(pGID, pManager)
	End Sub
End Class

' Adds no behaviour to ProtocolEnraf; its constructor forwards the id and manager unchanged.
Imports DalnoLix.Entity

Public Class LNGProtocolEnraf
	Inherits ProtocolEnraf

	Public Sub New(pGID As Guid, pManager As TankProtocolManager)
		MyBase.New(pGID, pManager)
	End Sub

End Class

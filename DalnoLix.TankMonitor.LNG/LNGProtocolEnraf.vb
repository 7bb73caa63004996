' Enraf protocol for LNG tank monitoring that adds nothing to its base class and only forwards its
' construction arguments.
Imports DalnoLix.TankMonitor
Imports DalnoLix.Contracts.TankMonitor
Imports DalnoLix.Entity
Imports System.Runtime.InteropServices

Public Class LNGProtocolEnraf
	Inherits ProtocolEnraf

#Region "Constructors"

	Public Sub New(ByVal pGID As Guid, pManager As TankProtocolManager)
		MyBase.New(pGID, pManager)

	End Sub

#End Region
End Class

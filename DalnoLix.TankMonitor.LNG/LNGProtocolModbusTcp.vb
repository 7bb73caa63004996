' Modbus TCP variant for LNG tank monitoring; its constructor only passes identifier and manager
' to ProtocolModbusTCP.
Imports DalnoLix.TankMonitor
Imports DalnoLix.Contracts.TankMonitor
Imports DalnoLix.Entity
Public Class LNGProtocolModbusTcp
Inherits ProtocolModbusTCP
#Region "Constructors"

    Public Sub New(ByVal pGID As Guid, pManager As TankProtocolManager)
        MyBase.New(pGID, pManager)

    End Sub

#End Region

End Class

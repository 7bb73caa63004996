' Builds the tank protocol object for a communication configuration, choosing the concrete class
' by media type first and then by protocol type. Every outcome is wrapped in a SuccessFailResult,
' so callers check its success state instead of testing for Nothing. Serial media accepts Enraf
' and Modbus RTU. Ethernet accepts Modbus TCP, OPC client and Enraf over TCP.
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.TankMonitor
Imports DalnoLix.Entity


Public Class LNGTankProtocolFactory

    Public Shared Function createProtocol(pCommConfig As DalnoLix.Entity.Config_Communication, pManager As TankProtocolManager) As SuccessFailResult(Of TankProtocolBase)
        ' An empty fInnerExtendString counts as an invalid configuration, so no protocol is built
        ' even when the media and protocol types are supported.
        If pCommConfig Is Nothing OrElse String.IsNullOrEmpty(pCommConfig.fInnerExtendString) Then
            Return SuccessFailResult(Of TankProtocolBase).createFailResult($"{My.Resources.rCommConfigInvalid},{My.Resources.rUnableCreateCommProtocolObject}")
        End If

        If pCommConfig.fMediaType = DalnoLix.Entity.EMMediaType.Serial Then
            Select Case pCommConfig.fProtocolType

                Case DalnoLix.Entity.EnumProtocolType.Enraf
                    Return SuccessFailResult(Of TankProtocolBase).createSuccessResult(New LNGProtocolEnraf(pCommConfig.mGID, pManager))

                Case DalnoLix.Entity.EnumProtocolType.ModbusRTU
                    Return SuccessFailResult(Of TankProtocolBase).createSuccessResult(New LNGProtocolModbusRTU(pCommConfig.mGID, pManager))

                Case Else
                    Return SuccessFailResult(Of TankProtocolBase).createFailResult(String.Format(My.Resources.rCommNotSupportProtocolFmt2, pCommConfig.fName, pCommConfig.fProtocolType.ToString))
            End Select
        ElseIf pCommConfig.fMediaType = DalnoLix.Entity.EMMediaType.Ethernet Then
            Select Case pCommConfig.fProtocolType
                Case DalnoLix.Entity.EnumProtocolType.ModbusTCP
                    Return SuccessFailResult(Of TankProtocolBase).createSuccessResult(New LNGProtocolModbusTcp(pCommConfig.mGID, pManager))
                Case DalnoLix.Entity.EnumProtocolType.OPCClient
                    ' Unlike the other protocols, the OPC client receives the whole configuration
                    ' rather than only its mGID.
                    Return SuccessFailResult(Of TankProtocolBase).createSuccessResult(New ProtocolOPC(pCommConfig, pManager))
                Case DalnoLix.Entity.EnumProtocolType.gpu_UDP
                    ' UDP is a known protocol type on Ethernet but is rejected with its own
                    ' message instead of the generic unsupported-protocol text.
                    Return SuccessFailResult(Of TankProtocolBase).createFailResult(My.Resources.rNotSupportGPUUsingUDP)
                Case DalnoLix.Entity.EnumProtocolType.EnrafTCP
                    Return SuccessFailResult(Of TankProtocolBase).createSuccessResult(New ProtocolEnraf_TCP_GPU(pCommConfig.mGID, pManager))
                Case Else
                    Return SuccessFailResult(Of TankProtocolBase).createFailResult(String.Format(My.Resources.rCommNotSupportProtocolFmt2, pCommConfig.fName, pCommConfig.fProtocolType.ToString))
            End Select
        Else
            ' Any media type other than Serial or Ethernet fails here, before the protocol type is
            ' examined.
            Return SuccessFailResult(Of TankProtocolBase).createFailResult(My.Resources.rNotSupportCommMedia)
        End If
    End Function

End Class

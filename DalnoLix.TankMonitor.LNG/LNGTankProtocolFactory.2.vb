' Picks the protocol object for one communication port from its media type and then its protocol
' type, returning it wrapped in a SuccessFailResult. Serial ports can get Enraf or Modbus RTU, and
' TCP ports can get Modbus TCP or OPC. Every other combination produces a fail result with a
' message instead of an object.
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModule
Imports DalnoLix.ShareModule


Public Class LNGTankProtocolFactory
	Public Shared Function createProtocol(pCommConfig As Config_Communication, pManager As TankProtocolManager) As Lorvinix.ShareModule.SuccessFailResult(Of TankProtocolBase)
        ' A config with an empty fInnerExtendString is rejected for every protocol, even though
        ' only the OPC branch receives the whole config and the others take just mGID.
        If pCommConfig Is Nothing OrElse String.IsNullOrEmpty(pCommConfig.fInnerExtendString) Then Return SuccessFailResult(Of TankProtocolBase).createFailResult("通讯模块配置数据为空,无法生成通讯类")

		If pCommConfig.fMediaType = EMMediaType.Serial Then
			Select Case pCommConfig.fProtocolType
				Case EnumProtocolType.Enraf
                    Return SuccessFailResult(Of TankProtocolBase).createSuccessResult(New LNGProtocolEnraf(pCommConfig.mGID, pManager))
                Case EnumProtocolType.ModbusRTU
                    Return SuccessFailResult(Of TankProtocolBase).createSuccessResult(New LNGProtocolModbusRTU(pCommConfig.mGID, pManager))
                Case Else
                    ' The message names the port and the rejected type, so a serial port
                    ' configured for ModbusTCP fails here.
                    Return SuccessFailResult(Of TankProtocolBase).createFailResult("通讯口" & pCommConfig.fName & "不支持通讯协议" & pCommConfig.fProtocolType.ToString())
            End Select
		ElseIf pCommConfig.fMediaType = EMMediaType.Tcp Then
			Select Case pCommConfig.fProtocolType
				Case EnumProtocolType.ModbusTCP
					Return SuccessFailResult(Of TankProtocolBase).createSuccessResult(New LNGProtocolModbusTcp(pCommConfig.mGID, pManager))
				Case EnumProtocolType.LNGOPC
                    ' OPC is built from the whole config rather than its mGID, and uses the base
                    ' ProtocolOPC class, not an LNG subclass.
                    Return SuccessFailResult(Of TankProtocolBase).createSuccessResult(New ProtocolOPC(pCommConfig, pManager))
                Case EnumProtocolType.GPUOF
                    ' GPUOF is matched explicitly so it gets its own message rather than the
                    ' generic one below.
                    Return SuccessFailResult(Of TankProtocolBase).createFailResult("不支持GPU OF UDP 协议")
                Case Else
                    Return SuccessFailResult(Of TankProtocolBase).createFailResult("通讯口" & pCommConfig.fName & "不支持通讯协议" & pCommConfig.fProtocolType.ToString())
            End Select
        Else
            ' Any media type other than Serial or Tcp fails before the protocol type is looked at.
            Return SuccessFailResult(Of TankProtocolBase).createFailResult("不支持的通讯介质")
        End If
    End Function
End Class

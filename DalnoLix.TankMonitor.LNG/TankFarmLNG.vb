' A TankFarm subclass that builds LNG tanks and chooses the gauge class for each configured gauge.
' The gauge class is picked first by protocol type and then by fGaugeType. An unknown protocol is
' logged and returns Nothing, so callers must handle a missing gauge.
Imports DalnoLix.Entity
Imports DalnoLix.TankMonitor

Public Class TankFarmLNG
    Inherits TankFarm
    ''' <summary>
    ''' Every tank this farm builds is a TankLNG.
    ''' </summary>
    Protected Overrides Function getNewTank(pConfig As DalnoLix.Entity.Config_Tank, pData As TankData) As TankBase
        Return New TankLNG(pConfig, pData)
    End Function
    Public Overrides Function getNewGauge(pGaugeConfig As TM_Gauge_Config, pProtocol As TankProtocolBase, pData As GaugeData) As GaugeBase
        ' Enraf and EnrafTCP use the same gauge-type mapping.
        If pProtocol.mProtocolType = DalnoLix.Entity.EnumProtocolType.Enraf OrElse pProtocol.mProtocolType = DalnoLix.Entity.EnumProtocolType.EnrafTCP Then
            Select Case pGaugeConfig.fGaugeType
                Case DalnoLix.ShareModule.EnumGaugeClass.enrafLeidaGauge
                    Return New GaugeEnrafRadar(pGaugeConfig, pData)
                Case DalnoLix.ShareModule.EnumGaugeClass.enrafServoGauge
                    Return New GaugeEnrafServo(pGaugeConfig, pData)
                Case Else
                    'LNG没有其他仪表，所以创建的时候弹性一些，
                    Return New GaugeEnrafRadar(pGaugeConfig, pData)
            End Select
        ElseIf pProtocol.mProtocolType = DalnoLix.Entity.EnumProtocolType.ModbusRTU Then
            Select Case pGaugeConfig.fGaugeType
                Case DalnoLix.ShareModule.EnumGaugeClass.modbusGauge
                    ' A modbusGauge becomes the Plus class only when mCalcByCIU is set. A
                    ' plusModbusGauge always does.
                    If pProtocol.mCommConfig.mCalcByCIU Then
                        Return New GaugeModbusRTUPlus(pGaugeConfig, pData)
                    Else
                        Return New GaugeModbusRTU(pGaugeConfig, pData)
                    End If
                Case DalnoLix.ShareModule.EnumGaugeClass.LTDGauge
                    Return New GaugeModbusRTULTD(pGaugeConfig, pData)
                Case DalnoLix.ShareModule.EnumGaugeClass.plusModbusGauge
                    Return New GaugeModbusRTUPlus(pGaugeConfig, pData)
                ' Any other gauge type under ModbusRTU, including Enraf types, falls back to plain
                ' GaugeModbusRTU.
                Case Else
                    Return New GaugeModbusRTU(pGaugeConfig, pData)
            End Select
        ElseIf pProtocol.mProtocolType = DalnoLix.Entity.EnumProtocolType.ModbusTCP Then
            ' ModbusTCP ignores fGaugeType and always builds GaugeModbusTcp.
            Return New GaugeModbusTcp(pGaugeConfig, pData)
        Else
            MyHub.mBase.mDebugLog.writerTrace("创建仪表时，无法识别的串口协议", "系统初始化")
            Return Nothing
        End If

    End Function
End Class

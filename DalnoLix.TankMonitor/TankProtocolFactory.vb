' Turns a communication configuration record into either a live protocol object or its
' protocol-specific extension settings. createProtocol picks a protocol class from the media type
' (serial port or socket), the protocol type and the slave-mode flag, and passes it the record's
' mGID and the manager. getProtocolExtend reads the extension stored in the record's inner extend
' string back as the typed object for its module and protocol. newProtocolExtend creates and
' stores a fresh extension when that string is empty, and otherwise hands off to
' getProtocolExtend. Both extension methods can rewrite fields on the record they receive, and
' both report problems through SuccessFailResult values instead of throwing.
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' Every member is Shared and the class keeps no state, so calls need no instance and no setup
''' order.
''' </summary>
Public Class TankProtocolFactory

    ''' <summary>
    ''' 根据配置，生成通信模块的具体协议类
    ''' </summary>
    ''' <param name="pCommConfig">协议配置模块</param>
    ''' <param name="pManager">管理者的引用</param>
    Public Shared Function createProtocol(pCommConfig As DalnoLix.Entity.Config_Communication, pManager As TankProtocolManager) As TankProtocolBase

        ' A null config throws here, while both extension methods return a fail or do-nothing
        ' result for the same input.
        If pCommConfig Is Nothing Then Throw New Exception("无效的通讯模块配置,无法生成通讯类")

        ' Media type is tested before protocol type. A serial port with an unlisted protocol
        ' throws, but a socket with an unlisted protocol returns Nothing.
        If pCommConfig.fMediaType = DalnoLix.Entity.EMMediaType.SerialPort Then
            Select Case pCommConfig.fProtocolType
                Case DalnoLix.Entity.EnumProtocolType.RTU_ENRAF
                    Return New ProtocolEnraf(pCommConfig.mGID, pManager)
                Case DalnoLix.Entity.EnumProtocolType.RTU_MODBUS
                    ' The same RTU_MODBUS setting yields a different class depending on
                    ' mSlaveMode. newProtocolExtend sets that flag for facade modules.
                    If pCommConfig.mSlaveMode() = True Then Return New ProtocolModbusRTUSlaveMode(pCommConfig.mGID, pManager)
                    Return New ProtocolModbusRTU(pCommConfig.mGID, pManager)
                Case Else
                    Throw New Exception("通讯口" & pCommConfig.fName & "的通讯协议未指定，无法生成通讯类")
            End Select
        ElseIf pCommConfig.fMediaType = DalnoLix.Entity.EMMediaType.Socket Then
            Select Case pCommConfig.fProtocolType
                Case DalnoLix.Entity.EnumProtocolType.TCP_Modbus
                    If pCommConfig.mSlaveMode() = True Then Return New ProtocolModbusTCPSlaveMode(pCommConfig.mGID, pManager)
                    Return New ProtocolModbusTcp(pCommConfig.mGID, pManager)
                Case DalnoLix.Entity.EnumProtocolType.OPC
                    ' OPC is the only protocol constructed from the whole config record rather
                    ' than from its mGID.
                    Return New ProtocolOPC(pCommConfig, pManager)
                Case DalnoLix.Entity.EnumProtocolType.Smartwave_Client
                    ' Callers must handle Nothing here, just as they must for unmatched socket
                    ' protocols.
                    Return Nothing
            End Select
        End If

        ' Reached for a socket protocol not listed above, or for any media type other than serial
        ' port or socket.
        Return Nothing

    End Function

    ''' <summary>
    ''' 根据不同的设备类型,提取出具体的协议扩展信息 
    ''' </summary>
    Public Shared Function getProtocolExtend(pCommConfig As DalnoLix.Entity.Config_Communication) As SuccessFailResult(Of CommExtendBase)

        ' Null gives a fail result, but an empty extend string gives a do-nothing result.
        ' newProtocolExtend relies on that empty case to decide when to create a new extension.
        If pCommConfig Is Nothing Then Return SuccessFailResult(Of CommExtendBase).createFailResult("通讯配置对像不能为空")
        If String.IsNullOrEmpty(pCommConfig.fInnerExtendString()) = True Then Return SuccessFailResult(Of CommExtendBase).createDoNothingResult("通讯配置对像的协议内容不能为空")

        Try
            '通讯信息
            If pCommConfig.fModule = ExtendModuleEnum.tankMonitor OrElse pCommConfig.fModule = ExtendModuleEnum.tankMonitorLNG Then
                Dim _matchEx As CommExtendBase
                With pCommConfig
                    ' The type requested must match the one newProtocolExtend stored for the same
                    ' protocol, because getInnerExtendObject reads the stored content as that
                    ' type.
                    Select Case .fProtocolType()
                        Case DalnoLix.Entity.EnumProtocolType.RTU_ENRAF
                            _matchEx = .getInnerExtendObject(Of EnrafGPUSerialPortExtend)()
                        Case DalnoLix.Entity.EnumProtocolType.RTU_MODBUS
                            _matchEx = .getInnerExtendObject(Of ModbusRTUClientExtend)()
                        Case DalnoLix.Entity.EnumProtocolType.TCP_Modbus
                            _matchEx = .getInnerExtendObject(Of ModbusTcpClientExtend)()
                        Case DalnoLix.Entity.EnumProtocolType.OPC
                            _matchEx = .getInnerExtendObject(Of DalnoLix.Entity.Config_OPCClientConnectInfo)
                        Case Else
                            ' For any other protocol, a serial port defaults to RTU_ENRAF and a
                            ' socket to TCP_Modbus. The record's fProtocolType is rewritten, mGID
                            ' is copied onto the extension and autoChangeRowState is called. Only
                            ' these default branches copy mGID.
                            If .fMediaType = DalnoLix.Entity.EMMediaType.SerialPort Then
                                .fProtocolType = DalnoLix.Entity.EnumProtocolType.RTU_ENRAF
                                _matchEx = .getInnerExtendObject(Of EnrafGPUSerialPortExtend)()
                                _matchEx.mGID = .mGID
                                .autoChangeRowState()
                            ElseIf .fMediaType = DalnoLix.Entity.EMMediaType.Socket Then
                                .fProtocolType = DalnoLix.Entity.EnumProtocolType.TCP_Modbus
                                _matchEx = .getInnerExtendObject(Of ModbusTcpClientExtend)()
                                _matchEx.mGID = .mGID
                                .autoChangeRowState()
                            Else
                                ' Media types other than serial port and socket cannot be
                                ' defaulted.
                                Return SuccessFailResult(Of CommExtendBase).createFailResult("不支持的协议类型")
                            End If
                    End Select
                End With
                Return SuccessFailResult(Of CommExtendBase).createSuccessResult(_matchEx)
            ElseIf pCommConfig.fModule = ExtendModuleEnum.tankMonitorFacade Then

                Dim _matchEx As CommExtendBase
                With pCommConfig
                    Select Case .fProtocolType()
                        ' Facade modules recognise only the two Modbus server protocols. ENRAF,
                        ' OPC or anything else falls to the defaults below: serial becomes
                        ' RTU_MODBUS and socket becomes TCP_Modbus.
                        Case DalnoLix.Entity.EnumProtocolType.RTU_MODBUS
                            _matchEx = .getInnerExtendObject(Of ModbusRTUServerExtend)()
                        Case DalnoLix.Entity.EnumProtocolType.TCP_Modbus
                            _matchEx = .getInnerExtendObject(Of ModbusTcpServerExtend)()
                        Case Else
                            If .fMediaType = DalnoLix.Entity.EMMediaType.SerialPort Then
                                .fProtocolType = DalnoLix.Entity.EnumProtocolType.RTU_MODBUS
                                _matchEx = .getInnerExtendObject(Of ModbusRTUServerExtend)()
                                _matchEx.mGID = .mGID
                                .autoChangeRowState()
                            ElseIf .fMediaType = DalnoLix.Entity.EMMediaType.Socket Then
                                .fProtocolType = DalnoLix.Entity.EnumProtocolType.TCP_Modbus
                                _matchEx = .getInnerExtendObject(Of ModbusTcpServerExtend)()
                                _matchEx.mGID = .mGID
                                .autoChangeRowState()
                            Else
                                Return SuccessFailResult(Of CommExtendBase).createFailResult("不支持的协议类型")
                            End If
                    End Select
                End With
                Return SuccessFailResult(Of CommExtendBase).createSuccessResult(_matchEx)
            Else
                ' Modules other than the three tank-monitor kinds carry no extension, so this is
                ' not treated as a failure.
                Return SuccessFailResult(Of CommExtendBase).mDoNothingResult
            End If

        Catch ex As Exception
            '调试日志
            MyHub.mBase.mDebugLog.writerError(Nothing, _
                                        ex, _
                                        "TankProtocolFactory.getProtocolExtend")
            ' The exception is logged first, and its message becomes the fail text.
            Return SuccessFailResult(Of CommExtendBase).createFailResult(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' 为配置模块按照不同的协议生成相应的扩展信息
    ''' </summary>
    Public Shared Function newProtocolExtend(pCommConfig As DalnoLix.Entity.Config_Communication) As SuccessFailResult
        Dim _Result As SuccessFailResult

        ' A null config is a do-nothing result here, whereas getProtocolExtend reports it as a
        ' failure.
        If pCommConfig Is Nothing Then Return SuccessFailResult.mDoNothingResult()
        ' An existing extend string means nothing new is created. The stored extension is read
        ' back, which can still rewrite fProtocolType through getProtocolExtend's defaults, and
        ' the typed result is converted to the untyped one.
        If String.IsNullOrEmpty(pCommConfig.fInnerExtendString()) = False Then
            _Result = getProtocolExtend(pCommConfig).toSuccessFailResult()
            Return _Result
        End If

        Try

            '通讯信息
            If pCommConfig.fModule = ExtendModuleEnum.tankMonitor OrElse pCommConfig.fModule = ExtendModuleEnum.tankMonitorLNG Then
                With pCommConfig
                    Select Case .fProtocolType()
                        Case DalnoLix.Entity.EnumProtocolType.RTU_ENRAF
                            ' Client-side extensions are constructed from the config record
                            ' itself.
                            pCommConfig.setInnerExtendObject(Of EnrafGPUSerialPortExtend)(New EnrafGPUSerialPortExtend(pCommConfig))
                        Case DalnoLix.Entity.EnumProtocolType.RTU_MODBUS
                            pCommConfig.setInnerExtendObject(Of ModbusRTUClientExtend)(New ModbusRTUClientExtend(pCommConfig))
                        Case DalnoLix.Entity.EnumProtocolType.TCP_Modbus
                            pCommConfig.setInnerExtendObject(Of ModbusTcpClientExtend)(New ModbusTcpClientExtend(pCommConfig))
                        Case DalnoLix.Entity.EnumProtocolType.OPC
                            pCommConfig.setInnerExtendObject(Of DalnoLix.Entity.Config_OPCClientConnectInfo)(New DalnoLix.Entity.Config_OPCClientConnectInfo(pCommConfig))
                        ' The defaults match getProtocolExtend's, ENRAF for serial and TCP Modbus
                        ' for socket. Unlike that method, no mGID copy or autoChangeRowState call
                        ' happens here.
                        Case Else
                            '没有额外的信息，需要指定类型
                            If .fMediaType = DalnoLix.Entity.EMMediaType.SerialPort Then
                                .fProtocolType = DalnoLix.Entity.EnumProtocolType.RTU_ENRAF
                                pCommConfig.setInnerExtendObject(Of EnrafGPUSerialPortExtend)(New EnrafGPUSerialPortExtend(pCommConfig))
                            ElseIf .fMediaType = DalnoLix.Entity.EMMediaType.Socket Then
                                .fProtocolType = DalnoLix.Entity.EnumProtocolType.TCP_Modbus
                                pCommConfig.setInnerExtendObject(Of ModbusTcpClientExtend)(New ModbusTcpClientExtend(pCommConfig))
                            Else
                                Return SuccessFailResult.createFailResult("不支持的协议类型")
                            End If
                    End Select
                End With
            ElseIf pCommConfig.fModule = ExtendModuleEnum.tankMonitorFacade Then
                With pCommConfig
                    ' Facade modules are always forced into slave mode before the extension is
                    ' chosen. createProtocol then builds the slave-mode Modbus classes for them.
                    .mSlaveMode = True
                    Select Case .fProtocolType()
                        Case DalnoLix.Entity.EnumProtocolType.RTU_MODBUS
                            ' Server-side extensions are constructed without the config record.
                            .setInnerExtendObject(Of ModbusRTUServerExtend)(New ModbusRTUServerExtend())
                        Case DalnoLix.Entity.EnumProtocolType.TCP_Modbus
                            .setInnerExtendObject(Of ModbusTcpServerExtend)(New ModbusTcpServerExtend())
                        ' In this default branch fProtocolType is left unchanged. A later
                        ' getProtocolExtend call on the same record will then set it to RTU_MODBUS
                        ' or TCP_Modbus.
                        Case Else
                            If .fMediaType = DalnoLix.Entity.EMMediaType.Socket Then
                                .setInnerExtendObject(Of ModbusTcpServerExtend)(New ModbusTcpServerExtend())
                            ElseIf .fMediaType = DalnoLix.Entity.EMMediaType.SerialPort Then
                                .setInnerExtendObject(Of ModbusRTUServerExtend)(New ModbusRTUServerExtend())
                            Else
                                Return SuccessFailResult.createFailResult("不支持的协议类型")
                            End If
                    End Select
                End With
            Else
                Return SuccessFailResult.mDoNothingResult
            End If
            ' The success result carries no extension object. Callers obtain it afterwards through
            ' getProtocolExtend.
            Return SuccessFailResult.mSuccessResult

        Catch ex As Exception
            '调试日志
            MyHub.mBase.mDebugLog.writerError(Nothing, _
                                        ex, _
                                        "TankProtocolFactory.getProtocolExtend")
            ' As in getProtocolExtend, the exception is logged and its message is returned as a
            ' fail result.
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try

    End Function

End Class

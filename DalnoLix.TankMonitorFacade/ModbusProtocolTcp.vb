' Configures and starts the Modbus TCP server side of a ModbusProtocolBase protocol. setComConfig
' stores the communication config and pulls out the server extension that the adapter later reads
' for its IP and port. start then opens a ModbusTcpCommunicationAdapter, which lives in the base
' class's mIOAdapter, and runs its init and start in turn. ClientAgent calls reportAnswer after
' each chunk of input it handles, refreshing the receive time on both the protocol and the
' adapter. Dispose lets the base clean up first, then disposes the adapter and drops the server
' config.
Imports Lorvinix.Contracts.Share
Imports Lorvinix.ShareModule
Imports DalnoLix.Entity
Imports DalnoLix.TankMonitor

Public Class ModbusProtocolTcp
  Inherits ModbusProtocolBase

  Public mModbusTcpServerConfig As ModbusTcpServerExtend
  ''' <summary>
  ''' Typed view over the base field mIOAdapter; the getter casts, so it throws if mIOAdapter holds
  ''' an adapter of another type.
  ''' </summary>
  Private Property _modbusTcpCommAdapter As ModbusTcpCommunicationAdapter
    Get
      Return DirectCast(mIOAdapter, ModbusTcpCommunicationAdapter)
    End Get
    Set(ByVal value As ModbusTcpCommunicationAdapter)
      mIOAdapter = value
    End Set
  End Property
  Protected Overrides Function openCommAdapter() As SuccessFailResult
    _modbusTcpCommAdapter = New ModbusTcpCommunicationAdapter(Me, mCommConfig, Nothing)
    ' Gives the adapter a no-answer limit of 120 and starts its receive time at now; reportAnswer
    ' moves it forward later.
    _modbusTcpCommAdapter.mNoAnswerCountLimitedSecond = 120
    _modbusTcpCommAdapter.mReceiveTime = Date.Now

    ' init() is evaluated as an argument before this call, while start is passed as a delegate for
    ' doFuncListBasic to invoke.
    Return SuccessFailResult.doFuncListBasic(
      _modbusTcpCommAdapter.init(),
      AddressOf _modbusTcpCommAdapter.start)
  End Function

  Public Sub reportAnswer()
    ' Does nothing once halted, or before openCommAdapter has created the adapter.
    If mHalt OrElse _modbusTcpCommAdapter Is Nothing Then Return

    _modbusTcpCommAdapter.mReceiveTime = Date.Now
    mReceiveTime = Date.Now
  End Sub

  Protected Overrides Sub Dispose(disposing As Boolean)
    MyBase.Dispose(disposing)

    If disposing Then
      If Not _modbusTcpCommAdapter Is Nothing Then _modbusTcpCommAdapter.Dispose()
    End If

    _modbusTcpCommAdapter = Nothing

    mModbusTcpServerConfig = Nothing
  End Sub

  ''' <summary>
  ''' A null config fails without touching state; otherwise the protocol takes the config's GID and
  ''' its ModbusTcpServerExtend, which startListening reads for address and port.
  ''' </summary>
  Public Overrides Function setComConfig(pComConfig As Entity.Config_Communication) As SuccessFailResult
    If pComConfig Is Nothing Then Return SuccessFailResult.createFailResult(String.Format(My.Resources.rCannotEmptyObjectFmt2, "pComConfig", "{66804137-6B46-4D83-9A1C-80A218FDF6B9}"))

    mCommConfig = pComConfig
    mGID = pComConfig.mGID

    mModbusTcpServerConfig = pComConfig.getInnerExtendObject(Of ModbusTcpServerExtend)()

    Return SuccessFailResult.mSuccessResult
  End Function

  Public Sub New(pParent As ModbusExport, pComConfig As Entity.Config_Communication)
    MyBase.New(pParent, pComConfig)
    _enableEvents = EMEnableEvents.NoRelayClockDGTValue 'Packet... DGModBusIO 
  End Sub

  ''' <summary>
  ''' Only marks the protocol ready; the adapter is created later, in start.
  ''' </summary>
  Public Overrides Function init() As SuccessFailResult
    mInitOK = True

    Return SuccessFailResult.mSuccessResult
  End Function

  Public Overrides Function start() As SuccessFailResult
    Dim result As SuccessFailResult

    ' If the adapter cannot be opened its result is returned as is; otherwise automatic
    ' communication checking is switched off.
    result = openCommAdapter()
    If result.mResult <> EMSuccessFail.resultSuccess Then
      Return result.getSelf
    Else
      result = Nothing
    End If

    mAutoCheckCommunication = False

    ' pending comm...

    Return SuccessFailResult.mSuccessResult
  End Function

End Class

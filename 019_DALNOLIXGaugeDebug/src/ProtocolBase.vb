Imports DALNOLIX.Common
Imports System.IO.Ports

#Region "delegate"

''' <summary>
''' sender is typed Object here, while the not-received handler takes ProtocolBase, so listeners
''' to this event must cast it.
''' </summary>
Public Delegate Sub InstrumentMessageReceivedEventHandler(ByVal sender As Object, ByVal e As ProtocolDataEventArgs)
Public Delegate Sub InstrumentMessageNotReceiveEventHandler(ByVal sender As ProtocolBase, ByVal e As ProtocolErrorDataEventArgs)

#End Region 'delegate

''' <summary>
''' Signature for flow change events, carrying the details in FlowEventArgs.
''' </summary>
Public Delegate Sub FlowChangedEventHandler(sender As Object, e As FlowEventArgs)

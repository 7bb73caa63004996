''' <summary>
''' Signature for alert events, passing the sender and alert details in AlertEventArgs.
''' </summary>
Public Delegate Sub AlertEventHandler(sender As Object, e As AlertEventArgs)

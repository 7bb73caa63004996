''' <summary>
''' Signature for tank monitor message events, carrying TMMessageArgs.
''' </summary>
Public Delegate Sub TMMessageHandler(ByVal sender As Object, ByVal e As TMMessageArgs)

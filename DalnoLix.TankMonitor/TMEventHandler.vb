''' <summary>
''' General tank monitor event signature, carrying TMEventArgs.
''' </summary>
Public Delegate Sub TMEventHandler(ByVal sender As Object, ByVal e As TMEventArgs)

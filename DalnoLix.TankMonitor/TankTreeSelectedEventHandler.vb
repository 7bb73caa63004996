''' <summary>
''' Signature for a single selection in the tank tree, carrying TankTreeEventArgs.
''' </summary>
Public Delegate Sub TankTreeSelectedEventHandler(ByVal sender As Object, ByVal e As TankTreeEventArgs)

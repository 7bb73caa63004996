''' <summary>
''' Signature raised when a tank is selected, carrying TankEventArgs.
''' </summary>
Public Delegate Sub TankSelectedEventHandler(ByVal sender As Object, ByVal e As TankEventArgs)

''' <summary>
''' Signature for selecting several objects in the tank tree at once.
''' </summary>
Public Delegate Sub TankTreeMultiObjectEventHandler(ByVal sender As Object, ByVal e As TankTreeMultiObjectEventArgs)

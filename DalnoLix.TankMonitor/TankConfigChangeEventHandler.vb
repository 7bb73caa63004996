''' <summary>
''' Signature for tank configuration changes, carrying TankBaseChangedEventArgs.
''' </summary>
Public Delegate Sub TankConfigChangeEventHandler(sender As Object, e As TankBaseChangedEventArgs)

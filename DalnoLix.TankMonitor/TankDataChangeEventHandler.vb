''' <summary>
''' Signature for tank data changes, carrying TankChangedEventArgs.
''' </summary>
Public Delegate Sub TankDataChangeEventHandler(sender As Object, e As TankChangedEventArgs)

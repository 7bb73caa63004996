''' <summary>
''' Signals that a tank calculation ended; it passes only plain EventArgs.
''' </summary>
Public Delegate Sub TankCalcEndEventHandler(sender As Object, e As System.EventArgs)

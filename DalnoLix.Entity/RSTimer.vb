''' <summary>
''' Declares no members; the timer words that ETUserTimer shows come from My.Resources.RSTimer.
''' </summary>
Public Class RSTimer
End Class

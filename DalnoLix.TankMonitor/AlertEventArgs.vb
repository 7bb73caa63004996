''' <summary>
''' Event data that hands one DataAlarm record to whoever handles the raised event.
''' </summary>
Public Class AlertEventArgs
    Inherits MMSEventArgs
    Public mAlert As DataAlarm
    Public Sub New(pAlert As DataAlarm)
        mAlert = pAlert
    End Sub
End Class

' Wraps one protocol type value as an event payload.
Imports DalnoLix.Entity

Public Class ProtocolTypeChangedEventArgs
    Inherits EventArgs

    Public Property mProtocolType As DalnoLix.Entity.EnumProtocolType

    Public Sub New(ByVal pProtocolType As DalnoLix.Entity.EnumProtocolType)
        ' The property remains publicly settable after construction.
        mProtocolType = pProtocolType
    End Sub

End Class

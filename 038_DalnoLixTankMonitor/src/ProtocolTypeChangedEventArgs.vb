Imports DalnoLix.Entity

''' <summary>
''' Carries the new protocol to handlers; the property is public and writable.
''' </summary>
Public Class ProtocolTypeChangedEventArgs
    Inherits EventArgs

    Public Property mProtocolType As EnumProtocolType

    Public Sub New(ByVal pProtocolType As EnumProtocolType)
        mProtocolType = pProtocolType
    End Sub

End Class

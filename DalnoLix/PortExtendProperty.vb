' Property set keyed by a port Guid. init stores the Guid in mPropertyClass and then calls load,
' whose body is empty. save writes through saveToDB and then raises SendPropertyChanged.
Partial Public Class PortExtendProperty
    Inherits PropertyBase


    Private _portGID As Guid

    Public Sub New(ByVal pPortGID As Guid)
        _portGID = pPortGID
    End Sub

    Public Overrides Sub init()
        mPropertyClass = _portGID
        load()
    End Sub

    Public Overrides Sub load()
        With Me
        End With
    End Sub

    Public Overrides Sub save()
        With Me
            .saveToDB()
        End With

        SendPropertyChanged("")
    End Sub

End Class

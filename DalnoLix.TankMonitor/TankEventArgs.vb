''' <summary>
''' Three small event-argument classes that carry identifiers with events: a single tank GUID, a
''' single object GUID with its EMObjectType, or a list of object GUIDs sharing one EMObjectType.
''' Each constructor stores its arguments directly in public fields.
''' </summary>
Public Class TankEventArgs
    Inherits EventArgs
    Public mTankGID As Guid

    Public Sub New(ByVal pTankGID As Guid)
        mTankGID = pTankGID
    End Sub
End Class


Public Class TankTreeEventArgs
    Inherits EventArgs
    Public mObjectGID As Guid
    Public mObjectType As DalnoLix.Entity.EMObjectType

    Public Sub New(ByVal pObjectGID As Guid, ByVal pObjectType As DalnoLix.Entity.EMObjectType)
        mObjectGID = pObjectGID
        mObjectType = pObjectType
    End Sub
End Class

Public Class TankTreeMultiObjectEventArgs
    Inherits EventArgs
    Public mObjectGIDList As List(Of Guid)
    Public mObjectType As DalnoLix.Entity.EMObjectType

    Public Sub New(ByVal pObjectGIDList As List(Of Guid), ByVal pObjectType As DalnoLix.Entity.EMObjectType)
        mObjectGIDList = pObjectGIDList
        mObjectType = pObjectType
    End Sub
End Class

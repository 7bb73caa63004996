''' <summary>
''' The operator on duty: eOn when an operator logs in (comes on shift), eOff when the operator
''' logs out (goes off shift).
''' </summary>
Public Class WorkShift
    Public Event eOn As EventHandler(Of UserEventArgs)
    Public Event eOff As EventHandler(Of UserEventArgs)

    Public Sub workOn(pUserName As String, pUserGID As Guid)
        RaiseEvent eOn(Me, New UserEventArgs(pUserName, pUserGID))
    End Sub

    Public Sub workOff(pUserName As String, pUserGID As Guid)
        RaiseEvent eOff(Me, New UserEventArgs(pUserName, pUserGID))
    End Sub
End Class

Public Class UserEventArgs
    Inherits EventArgs
    Public ReadOnly Property mUserName As String
    Public ReadOnly Property mUserGID As Guid

    Public Sub New(pUserName As String, pUserGID As Guid)
        mUserName = pUserName
        mUserGID = pUserGID
    End Sub
End Class

' Plain-property form of a tank height-volume point, with the same tank-and-height keys and sort
' order, but assignments raise no change notification.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
<DBTable("Base_Tank_P")>
Public Class Config_Tank_P
    Inherits EntityBase
    Implements IComparable(Of Config_Tank_P)

    Sub New()

    End Sub
    Sub New(ByVal pTankGID As Guid, ByVal pHeight As Double, ByVal pVolume As Double)
        Me.fTankGID = pTankGID
        Me.fHeight = pHeight
        Me.fVolume = pVolume
    End Sub
    Sub New(ByVal pTankGID As Guid)
        Me.fTankGID = pTankGID
    End Sub
    <DBField()>
    Public Property fVolume As Double
    <DBField(), DBKey()>
    Public Property fHeight As Double

    <DBField(), DBKey(), DBCondition("fTankGID")>
    Public Property fTankGID As Guid

    ''' <summary>
    ''' Orders by tank GID first and by height only within one tank, so a sorted list groups each
    ''' tank's points in rising height.
    ''' </summary>
    Public Function CompareTo(ByVal other As Config_Tank_P) As Integer Implements System.IComparable(Of Config_Tank_P).CompareTo
        If Me.fTankGID = other.fTankGID Then
            Return Me.fHeight.CompareTo(other.fHeight)
        Else
            Return Me.fTankGID.CompareTo(other.fTankGID)
        End If
    End Function
End Class

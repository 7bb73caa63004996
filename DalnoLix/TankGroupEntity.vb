' Describes a tank group by its index, its name and its creator and updater stamps, plus two
' untagged working values, mTOV and mAvailableRoom. Groups sort by fGroupIndex, and Clone copies
' every property into a new instance.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor

<DBTable("Base_Tank_Group")>
Public Class TankGroupEntity
    Inherits EntityBase
    Implements IComparable(Of TankGroupEntity)
    Implements ICloneable

    ''' <summary>
    ''' Only fGroupIndex is compared, so groups that share an index compare equal whatever their GID
    ''' or name.
    ''' </summary>
    Public Function CompareTo(ByVal other As TankGroupEntity) As Integer Implements System.IComparable(Of TankGroupEntity).CompareTo
        Return fGroupIndex.CompareTo(other.fGroupIndex)
    End Function

    <DBKey(), DBField()>
    Public Property fGID As Guid
    <DBField(), DBOrder(True)>
    Public Property fGroupIndex As Integer

    <DBField()>
    Public Property fGroupName As String
    <DBField()>
    Public Property fCreator As String
    <DBField()>
    Public Property fCreateTime As Date
    <DBField()>
    Public Property fUpdator As String
    <DBField()>
    Public Property fUpdateTime As Date

    ''' <summary>
    ''' These two carry no DBField tag, unlike the other values, yet Clone still copies them.
    ''' </summary>
    Public Property mTOV As Double
    Public Property mAvailableRoom As Double

    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim p As New TankGroupEntity
        With p
            .fCreateTime = Me.fCreateTime
            .fCreator = Me.fCreator
            .fGID = Me.fGID
            .fGroupIndex = Me.fGroupIndex
            .fGroupName = Me.fGroupName
            .fUpdateTime = Me.fUpdateTime
            .fUpdator = Me.fUpdator
            .mTOV = Me.mTOV
            .mAvailableRoom = Me.mAvailableRoom
        End With
        Return p
    End Function
End Class

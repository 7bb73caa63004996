' Maps one tank group to the Base_Tank_Group table, with fGID as key and rows ordered by
' fGroupIndex. mTOV and mAvailableRoom carry no DBField attribute, unlike the stored fields.
' CompareTo sorts groups by fGroupIndex, and Clone copies every property into a new instance.
Imports Lorvinix.DBProxy.DBArmor

<Lorvinix.DBProxy.DBArmor.DBTable("Base_Tank_Group", True, "")>
Public Class TankGroupEntity
    Inherits Lorvinix.DBProxy.DBArmor.EntityBase
    Implements IComparable(Of TankGroupEntity)
    Implements ICloneable


    <Lorvinix.DBProxy.DBArmor.DBKey()>
    <Lorvinix.DBProxy.DBArmor.DBField()>
    Public Property fGID As Guid

    <Lorvinix.DBProxy.DBArmor.DBField()>
    <Lorvinix.DBProxy.DBArmor.DBOrder(True)>
    Public Property fGroupIndex As Integer
    <Lorvinix.DBProxy.DBArmor.DBField()>
    Public Property fGroupName As String
    <Lorvinix.DBProxy.DBArmor.DBField()>
    Public Property fCreator As String
    <Lorvinix.DBProxy.DBArmor.DBField()>
    Public Property fCreateTime As Date
    <Lorvinix.DBProxy.DBArmor.DBField()>
    Public Property fUpdator As String
    <Lorvinix.DBProxy.DBArmor.DBField()>
    Public Property fUpdateTime As Date


    ''' <summary>
    ''' Neither this nor mAvailableRoom is marked DBField, so they are set on the object while the
    ''' mapped columns come from the table.
    ''' </summary>
    Public Property mTOV As Double
    Public Property mAvailableRoom As Double


    ''' <summary>
    ''' Uses fGroupIndex alone, so groups with equal indexes compare as equal whatever their names
    ''' or GIDs.
    ''' </summary>
    Public Function CompareTo(other As TankGroupEntity) As Integer Implements IComparable(Of TankGroupEntity).CompareTo
        Return Me.fGroupIndex.CompareTo(other.fGroupIndex)
    End Function

    ''' <summary>
    ''' Copies all nine properties field by field, so a property added to the class must also be
    ''' added here or clones will lose it.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim result As New TankGroupEntity
        result.fCreateTime = Me.fCreateTime
        result.fCreator = Me.fCreator
        result.fGID = Me.fGID
        result.fGroupIndex = Me.fGroupIndex
        result.fGroupName = Me.fGroupName
        result.fUpdateTime = Me.fUpdateTime
        result.fUpdator = Me.fUpdator
        result.mTOV = Me.mTOV
        result.mAvailableRoom = Me.mAvailableRoom
        Return result
    End Function
End Class

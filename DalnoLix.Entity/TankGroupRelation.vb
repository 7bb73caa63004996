' Maps one tank-to-group link row in Relation_Tank_Group and exposes it through
' ITankGroupRelation. The four link fields are mapped columns. The mGID override has no DBField
' attribute, and the three-argument constructor stamps fCreateTime with the current local time.
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Contracts.TankMonitor.V1

<Lorvinix.DBProxy.DBArmor.DBTable("Relation_Tank_Group", "")>
Public Class TankGroupRelation
    Inherits Lorvinix.DBProxy.DBArmor.EntityBase
    Implements DalnoLix.Contracts.TankMonitor.V1.ITankGroupRelation



    <Lorvinix.DBProxy.DBArmor.DBField()>
    Public Property fTankGID As Guid Implements DalnoLix.Contracts.TankMonitor.V1.ITankGroupRelation.fTankGID
    <Lorvinix.DBProxy.DBArmor.DBField()>
    Public Property fGroupGID As Guid Implements DalnoLix.Contracts.TankMonitor.V1.ITankGroupRelation.fGroupGID
    <Lorvinix.DBProxy.DBArmor.DBField()>
    Public Property fCreator As String Implements DalnoLix.Contracts.TankMonitor.V1.ITankGroupRelation.fCreator
    <Lorvinix.DBProxy.DBArmor.DBField()>
    Public Property fCreateTime As Date Implements DalnoLix.Contracts.TankMonitor.V1.ITankGroupRelation.fCreateTime

    ''' <summary>
    ''' Overrides the base mGID with a plain auto-property and carries no DBField attribute, unlike
    ''' the four fields above.
    ''' </summary>
    Public Overrides Property mGID As Guid Implements DalnoLix.Contracts.TankMonitor.V1.ITankGroupRelation.mGID

    Public Sub New()

    End Sub

    ''' <summary>
    ''' fCreateTime comes from Date.Now, the local clock, not UTC; the parameterless constructor
    ''' leaves it as Date's default.
    ''' </summary>
    Public Sub New(pTankGID As Guid, pGroupGID As Guid, pCreator As String)
        Me.fTankGID = pTankGID
        Me.fGroupGID = pGroupGID
        Me.fCreator = pCreator
        Me.fCreateTime = Date.Now
    End Sub
End Class

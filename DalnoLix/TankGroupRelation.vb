' Links one tank to one group, keyed by both GIDs.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor

<DBTable("Relation_Tank_Group")>
Public Class TankGroupRelation : Inherits EntityBase
    <DBKey(), DBField()> Property fTankGID As Guid
    <DBField(), DBKey()> Property fGroupGID As Guid

    <DBField()> Property fCreator As String

    <DBField()> Property fCreateTime As Date
    Sub New()
    End Sub
    ''' <summary>
    ''' Takes the creator from MyHub.mBase.mUserName and the creation time from the local clock; the
    ''' parameterless constructor leaves both unset.
    ''' </summary>
    Sub New(ByVal pTankGID As Guid, ByVal pGroupGID As Guid)
        fTankGID = pTankGID
        fGroupGID = pGroupGID
        fCreator = MyHub.mBase.mUserName
        fCreateTime = Date.Now
    End Sub

    Public Overrides Property mGID As System.Guid
End Class

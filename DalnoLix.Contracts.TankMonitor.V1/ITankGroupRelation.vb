''' <summary>
''' Link record joining one group GID to one tank GID, with creation details.
''' </summary>
Public Interface ITankGroupRelation

    Property mGID As Guid

    Property fGroupGID As Guid

    Property fTankGID As Guid

    Property fCreateTime As DateTime

    Property fCreator As String

End Interface

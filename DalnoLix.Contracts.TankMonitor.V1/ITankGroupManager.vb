''' <summary>
''' Declares the contract for mapping tanks to groups in both directions. From a tank GID it yields
''' that tank's groups as GID-to-name dictionaries, GID lists, relation records or a single string
''' of names. From a group GID it yields that group's tanks, and it also lists tanks that have no
''' group. saveGroupConfig takes the same GID-to-name dictionary shape that getGroupDictByTankGID
''' returns. Despite its name, getGroupGIDListByTankGIDFromDB returns relation records, not GIDs.
''' Only some lookups wrap their results in ISuccessFailResult.
''' </summary>
Public Interface ITankGroupManager

    Function getGroupDictByTankGID(pTankGID As Guid) As Dictionary(Of Guid, String)

    Function getGroupDictByTankGIDFromDB(pTankGID As Guid) As Dictionary(Of Guid, String)

    Function getGroupGIDListByTankGID(pTankGID As Guid) As List(Of Guid)

    Function getGroupGIDListByTankGIDFromDB(pTankGID As Guid) As List(Of ITankGroupRelation)

    Function getGroupList() As List(Of ITankGroupRelation)

    Function getGroupListByTankGID(pTankGID As Guid) As Lorvinix.Contracts.Share.ISuccessFailResult(Of List(Of ITankGroupRelation))

    Function getFirstGroupByTankGID(pTankGID As Guid) As Lorvinix.Contracts.Share.ISuccessFailResult(Of ITankGroupRelation)

    Function getFirstGroupByTankName(pTankName As String) As Lorvinix.Contracts.Share.ISuccessFailResult(Of ITankGroupRelation)

    Function getGroupNameByGroupGID(pGid As Guid) As String

    Function getGroupNamesByTankGID(pTankGID As Guid) As String

    Function getGroupByProduct(pProductName As String) As List(Of ITankGroupRelation)
    Function getGroupTankByProduct(pGroupGID As Guid, pProductName As String) As List(Of ITankData)

    Sub saveGroupConfig(pTankGID As Guid, pGroupDict As Dictionary(Of Guid, String))

    Function getTankDataListByGroupGID(pGroupGID As Guid, Optional pApplyGlobalFilter As Boolean = False) As List(Of ITankData)

    Function getTankDataListNOGroup(Optional pApplyGlobalFilter As Boolean = False) As List(Of ITankData)

    Function getTankDictByGroupGID(pGroupGID As Guid) As Dictionary(Of Guid, String)

    Function getTankDictNoGroup() As Dictionary(Of Guid, String)

    Function getTankGIDListByGroupGID(pGroupGID As Guid) As List(Of Guid)

End Interface

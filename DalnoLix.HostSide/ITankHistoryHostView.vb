' Tank data record extended with the owning app GUID, save type and save time.
Imports DalnoLix.ShareModule

Public Interface ITankHistoryHostView
    Inherits ITankDataInfoHostView
    Property fAppGID As Guid
    Property fSaveType As EMHistorySaveType
    Property fSaveTime As DateTime
End Interface

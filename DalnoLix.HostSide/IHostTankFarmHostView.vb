' Declares the host's view of a tank farm. It provides lists of tank data, configurations,
' combined tank info and gauge readings, lookups of a single tank by GUID, and saving and querying
' of history keyed by an app GUID.
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.TankMonitor

Public Interface IHostTankFarmHostView
    Function getTankDataList() As IList(Of ITankDataInfoHostView)
    Function getTankConfigList() As IList(Of ITankConfigInfoHostView)
    Function getTankInfoList() As IList(Of ITankInfoHostView)

    Function getGaugeDataList() As IList(Of IGaugeDataHostView)
    '根据游标获取
    Function getTankInfoByGID(pObjectGID As Guid) As ITankInfoHostView
    '没有时创建
    Function getNewTankByGID(pObjectGID As Guid) As ITankInfoHostView
    Sub saveHistoryDataForApp(pAppGID As Guid, pUserData1 As String, pUserData2 As String, pUserData3 As String)
    ''' <summary>
    ''' The history query filters by app, a list of tank GUIDs and a time window, and returns its
    ''' list inside SuccessFailResult.
    ''' </summary>
    Function getHistoryList(pAppGID As Guid, pTankGIDList As List(Of Guid), pBeginTime As DateTime, pEndTime As DateTime) As SuccessFailResult(Of IList(Of ITankHistoryHostView))
End Interface

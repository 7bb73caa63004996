' Exposes the farm's tanks and gauges keyed by Guid, both as whole dictionaries and as single
' lookups, plus result-wrapped reads of tank config and data.
Imports Lorvinix.Contracts.Share
''' <summary>
''' Interface of Tank List.
''' </summary>
Public Interface ITankFarm
    Inherits IHostTankFarmHostView

    ''' <summary>
    ''' 内存镜像中所有的罐.
    ''' </summary>
    ''' <returns></returns>
    Function getTankDictionary() As Dictionary(Of Guid, ITank)
    Function getTankByGID(ByVal pTankGID As Guid) As ITank

    ''' <summary>
    ''' The WR variants wrap the answer in ISuccessFailResult, so the caller checks success before
    ''' using the value, unlike getTankByGID, which returns the tank directly.
    ''' </summary>
    Function getTankConfigByGIDWR(ByVal pTankGID As Guid) As ISuccessFailResult(Of ITankConfig)
    Function getTankDataByGIDWR(ByVal pTankGID As Guid) As ISuccessFailResult(Of ITankData)

    ' gauge
    Function getGaugeByGID(ByVal pTankGID As Guid) As IGauge
    Function getGaugeDictionary() As Dictionary(Of Guid, IGauge)

    ''' <summary>
    ''' 获取所有罐数据列表, 只能对获取到的数据进行读取不能修改. 
    ''' </summary>
    ''' <returns></returns>
    Function getTankDataListWR() As ISuccessFailResult(Of IList(Of ITankData))
    Function getTankConfigListWR() As ISuccessFailResult(Of IList(Of ITankConfig))

End Interface

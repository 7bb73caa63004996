Imports System.ComponentModel.Composition
Imports System.ComponentModel.Composition.Hosting
Imports DalnoLix.Contracts.Base
Public Interface ICIU888DensityMissionModbusConfig

    ''' <summary>
    ''' 是否开启任务读取
    ''' </summary>
    Property enableDensityMission As Boolean

    ''' <summary>
    ''' 起始地址
    ''' </summary>
    Property densityStartAddress As Integer

    ''' <summary>
    ''' 地址递进
    ''' </summary>
    Property densityAddressInterval As Integer

    ''' <summary>
    ''' 单次读取数量
    ''' </summary>
    Property densityPointNumber As Integer


    ''' <summary>
    ''' The Integer settings carry no range limits at this level, so zero or negative values are not
    ''' rejected here.
    ''' </summary>
    Function densityCompatibleCIUName(pContainer As CompositionContainer) As Boolean

End Interface

' Water mission settings hold only the switch that turns reading on. The compatibility check takes
' the MEF CompositionContainer and returns a Boolean.
Imports System.ComponentModel.Composition
Imports System.ComponentModel.Composition.Hosting
Imports DalnoLix.Contracts.Base
''' <summary>
''' 通信操作
''' </summary>
Public Interface ICIU888WaterMissionModbusConfig

    ''' <summary>
    ''' 是否开启任务读取
    ''' </summary>
    Property enableWaterMission As Boolean

    Function waterCompatibleCIUName(pContainer As CompositionContainer) As Boolean

End Interface

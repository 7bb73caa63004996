' Settings for reading a MultiTem mission over Modbus: a switch that turns reading on, a start
' address, an address step and the number of points per read. The compatibility check takes the
' MEF CompositionContainer and returns a yes or no flag.
Imports System.ComponentModel.Composition
Imports System.ComponentModel.Composition.Hosting
Imports DalnoLix.Contracts.Base
Public Interface ICIU888MultiTemMissionModbusConfig

    ''' <summary>
    ''' 是否开启任务读取
    ''' </summary>
    Property enableMultiTemMission As Boolean

    ''' <summary>
    ''' 起始地址
    ''' </summary>
    Property multiTemStartAddress As Integer

    ''' <summary>
    ''' 地址递进
    ''' </summary>
    Property multiTemAddressInterval As Integer

    ''' <summary>
    ''' 单次读取数量
    ''' </summary>
    Property multiTemPointNumber As Integer


    Function multiTemMissionCompatibleCIUName(pContainer As CompositionContainer) As Boolean

End Interface

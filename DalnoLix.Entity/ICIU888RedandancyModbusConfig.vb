' Redandancy settings for a Modbus CIU: whether automatic switching is on, and the Modbus function
' code and address used to switch. The compatibility check takes the MEF CompositionContainer.
Imports System.ComponentModel.Composition
Imports System.ComponentModel.Composition.Hosting
Imports DalnoLix.Contracts.Base

Public Interface ICIU888RedandancyModbusConfig

    ''' <summary>
    ''' 是否开启自动切换功能。
    ''' </summary>
    Property enableSwitch As Boolean

    ''' <summary>
    ''' 切换功能码
    ''' </summary>
    Property switchFunction As EMModbusFunction
    ''' <summary>
    ''' 切换地址
    ''' </summary>
    Property switchAddress As Integer

    Function switchCompatibleCIUName(pContainer As CompositionContainer) As Boolean

End Interface

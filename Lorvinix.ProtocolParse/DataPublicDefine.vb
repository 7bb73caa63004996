Option Strict On
Imports System.IO.Ports
''' <summary>
''' Callback signature for handing over received bytes.
''' </summary>
Public Delegate Sub DGReceiveData(pData As Byte())

''' <summary>
''' 协议类型
''' </summary>
Public Enum EMParseType
    ''' <summary>
    ''' modbus命令
    ''' </summary>
    modbusRequest = 1

    ''' <summary>
    ''' modbus返回
    ''' </summary>
    modbusResponse = 2

    ''' <summary>
    ''' modbusTcp Request
    ''' </summary>
    modbusTcpRequest = 3

    ''' <summary>
    ''' The requests that a local Modbus TCP server receives (DalnoLix.TankMonitorFacade ClientAgent).
    ''' </summary>
    ModbusTCPLocal = modbusTcpRequest


    ''' <summary>
    ''' ModbusTcp Respose
    ''' </summary>
    modbusTcpRespose = 4


    ''' <summary>
    ''' enraf协议
    ''' </summary>
    enrafGPU = 5

    ''' <summary>
    ''' 用户自定义定制的协议
    ''' </summary>
    userDefind = 6
End Enum

''' <summary>
''' 校验方式
''' </summary>
Public Enum EMCheckType
    ''' <summary>
    ''' 无校验
    ''' </summary>
    noneCheck = 0

    ''' <summary>
    ''' modbus crcC校验
    ''' </summary>
    crcCheck = 1

    ''' <summary>
    ''' 异或校验
    ''' </summary>
    andCheck = 2

    ''' <summary>
    ''' 执行Enraf algorithm校验
    ''' </summary>
    enrafCheck = 4
End Enum

''' <summary>
''' 串口通讯时，定义通讯设备
''' </summary>
Public Interface ISerialPortClientConfig
    Inherits IComClientConfig
    ''' <summary>
    ''' 波特率
    ''' </summary>
    Property baudRate As Integer

    ''' <summary>
    ''' 奇偶校验
    ''' </summary>
    Property parity As Parity

    ''' <summary>
    ''' 数据位
    ''' </summary>
    Property dataBits As Integer

    ''' <summary>
    ''' 停止位
    ''' </summary>
    Property stopBits As StopBits

    ''' <summary>
    ''' 流控
    ''' </summary>
    Property flowCtrl As Handshake

End Interface

''' <summary>
''' 网络通讯时，定义通讯设备
''' </summary>
Public Interface IComBaseConfig


    ''' <summary>
    ''' KEY
    ''' </summary>
    Property mGID As Guid

    ''' <summary>
    ''' 名称
    ''' </summary>
    Property mName As String

    ''' <summary>
    ''' 设备地址
    ''' </summary>
    Property mDeviceAddress As String

    ''' <summary>
    ''' 串口或网络端口
    ''' </summary>
    ''' <remarks>com1，192.168.0.2:501</remarks>
    Property mCommPort As String

    ''' <summary>
    ''' 协议类型
    ''' </summary>
    Property mProtocolType As Integer

    ''' <summary>
    ''' 备注
    ''' </summary>
    Property mRemark As String

    ''' <summary>
    ''' 有效
    ''' </summary>
    Property mDisable As Boolean


End Interface

''' <summary>
''' Server-side settings. These add only the no-answer alert threshold in seconds, which is
''' unsigned and so cannot be negative.
''' </summary>
Public Interface IComServerConfig
    Inherits IComBaseConfig
    ''' <summary>
    ''' 多少秒没有回答告警
    ''' </summary>
    Property mNoAnswerAlertSecond As UInt32

End Interface

''' <summary>
''' Client-side timing and retry settings, shared by serial clients through
''' ISerialPortClientConfig. The unsigned types keep these values from going negative and cap
''' mRetry at 65535.
''' </summary>
Public Interface IComClientConfig
    Inherits IComBaseConfig
    ''' <summary>
    ''' 延时
    ''' </summary>
    Property mDelayMSecond As UInt32

    ''' <summary>
    ''' 重发次数
    ''' </summary>
    Property mRetry As UInt16

    ''' <summary>
    ''' 间隔时间为秒数
    ''' </summary>
    Property mIntervalMSecond As UInt32

End Interface

Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity

''' <summary>
''' 依赖于modbusGauge的监视控制器
''' </summary>
''' <remarks></remarks>
Public Interface IModbusExtendController
    ''' <summary>
    ''' 标识依赖的modbusGauge需要的监控数据是什么类
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property modbusExtendClass As String
    ReadOnly Property bindByTank As Boolean
    Function getExtendCommandList() As SuccessFailResult(Of List(Of Lorvinix.ShareModule.ValueObject))
    Function updateExtendCommandValue(pModbusItem As ModbusItem) As SuccessFailResult
    ''' <summary>
    ''' eChanged uses plain EventHandler, so subscribers learn that something changed but not what
    ''' changed.
    ''' </summary>
    Event eChanged As EventHandler
    ''' <summary>
    ''' 表示根据tank的数据来初始化
    ''' </summary>
    ''' <param name="pTankGID"></param>
    ''' <remarks></remarks>
    Sub initByTankGID(pTankGID As Guid)
    ''' <summary>
    ''' This is the counterpart of initByTankGID, for controllers set up from a gauge instead of
    ''' from a tank.
    ''' </summary>
    Sub initByGaugeGID(pGaugeGID As Guid)
    Function run() As SuccessFailResult
    ''' <summary>
    ''' 当前的状态保存到数据库中
    ''' </summary>
    ''' <remarks></remarks>
    Function save() As SuccessFailResult
    ''' <summary>
    ''' 和保存不同，这是把当前在内存中的数据更新到历史表中
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function saveHistory() As SuccessFailResult
End Interface

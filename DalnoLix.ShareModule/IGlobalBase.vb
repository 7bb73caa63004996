' Extends IContractBase so global information providers also return an IUnitManager.
Imports Lorvinix.Contracts.Share
Imports DalnoLix.Contracts.Base
''' <summary>
''' 系统运行过程中的全局信息提供接口
''' </summary>
Public Interface IGlobalBase
    Inherits IContractBase
    Function getUnitManager() As IUnitManager
End Interface

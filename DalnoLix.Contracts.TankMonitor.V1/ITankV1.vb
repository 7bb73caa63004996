' Extends the base tank contract with V1 data, config and additional-data types, status managers
' looked up by name, and operations that move a tank between status codes.
Imports DalnoLix.Contracts.Base.V1

Public Interface ITankV1
    Inherits DalnoLix.Contracts.TankMonitor.ITank

    ''' <summary>
    ''' Shadows only hides these members by name, so a caller holding the object as the base ITank
    ''' still gets the base property types.
    ''' </summary>
    Shadows ReadOnly Property mAdditionalData As IETTankAdditionalData
    Shadows ReadOnly Property mData As ITankDataV1
    Shadows ReadOnly Property mConfig As ITankConfigV1

    ''' <summary>
    ''' The two lookups differ only in their key, either a field name or a data name, and both wrap
    ''' the manager in ISuccessFailResult.
    ''' </summary>
    Function getDataFieldStatusManagerByName(pFieldName As String) As Lorvinix.Contracts.Share.ISuccessFailResult(Of IDataStatusManageV1)
    Function getDataFieldStatusManagerByDataName(pDataName As String) As Lorvinix.Contracts.Share.ISuccessFailResult(Of IDataStatusManageV1)

    Shadows Function saveConfig() As Lorvinix.Contracts.Share.ISuccessFailResult


    '收付移挪期,保存动态数据，初始=>0 
    Shadows Function saveData() As Lorvinix.Contracts.Share.ISuccessFailResult

    Shadows Function save() As Lorvinix.Contracts.Share.ISuccessFailResult

#Region "某些状态格式 0->1->4->1 "

    ''' <summary>
    ''' hide and show both return a result object, so a caller learns the outcome without catching
    ''' exceptions.
    ''' </summary>
    Function hide() As Lorvinix.Contracts.Share.ISuccessFailResult
    Function show() As Lorvinix.Contracts.Share.ISuccessFailResult

    '空罐封存 0->2
    Function enterEmptyLock(Optional pSaveDB As Boolean = False) As Lorvinix.Contracts.Share.ISuccessFailResult
    '取消空罐封存 2->0
    Function cancelEmptyFixed(Optional pSaveDB As Boolean = False) As Lorvinix.Contracts.Share.ISuccessFailResult

    '收付移挪期放空可进入维护，维护前的状态记录，方便退出恢复原状态
    Function enterMaintenance() As Lorvinix.Contracts.Share.ISuccessFailResult
    '退出维护
    Function exitMaintenance() As Lorvinix.Contracts.Share.ISuccessFailResult

#End Region


End Interface

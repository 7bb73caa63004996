' Converts tank task data between the pipeline contract and the add-in view. When the object
' already came from the other side, it unwraps the existing adapter instead of adding another
' layer.
Imports DalnoLix.Contract
Imports DalnoLix.AddView
Imports System.AddIn.Pipeline
Imports System.AddIn
Imports System.Runtime.Remoting
''' <summary>
''' 将查询条件从加载项数据转换到上层数据
''' </summary>
Public Class TankTaskDataAddInExchange


    ''' <summary>
    ''' 将合约数据转换到加载项数据
    ''' </summary>
    Friend Shared Function contractToViewAdapter(ByVal pContract As ITankTaskDataContract) As ITankTaskDataAddInView
        ' Nothing maps to Nothing, so absent data stays absent.
        If pContract Is Nothing Then Return Nothing
        ' Unwrapping is tried only for a local object of exactly the adapter type. A proxy from
        ' another app domain fails the first test, so it is wrapped instead.
        If Not RemotingServices.IsObjectOutOfAppDomain(pContract) AndAlso pContract.GetType.Equals(GetType(TankTaskDataViewToContractAddInAdapter)) Then
            Return CType(pContract, TankTaskDataViewToContractAddInAdapter).getSourceView
        Else
            Return New TankTaskDataContractToViewAddInAdapter(pContract)
        End If
    End Function

    ''' <summary>
    ''' 将加载项数据转换到合约数据
    ''' </summary>
    Friend Shared Function viewToContractAdapter(ByVal pView As ITankTaskDataAddInView) As ITankTaskDataContract
        If pView Is Nothing Then Return Nothing
        If Not RemotingServices.IsObjectOutOfAppDomain(pView) AndAlso pView.GetType.Equals(GetType(TankTaskDataContractToViewAddInAdapter)) Then
            Return CType(pView, TankTaskDataContractToViewAddInAdapter).getSourceContract
        Else
            Return New TankTaskDataViewToContractAddInAdapter(pView)
        End If
    End Function


End Class

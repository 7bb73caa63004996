' Presents a tank contract from across the pipeline as the add-in's tank view. Config and data are
' wrapped again on every access through the exchange adapters, while history saving and
' calculation forward directly. A ContractHandle keeps the remote contract alive for as long as
' this adapter lives.
Imports System.AddIn.Contract
Imports System.AddIn.Pipeline

Imports Lorvinix.ShareModuleV200
Imports DalnoLix.AddView
Imports DalnoLix.Contract

Public Class TankInfoContractToViewAddInAdapter
    Inherits System.AddIn.Pipeline.ContractBase
    Implements ITankInfoAddInView

    Private _contract As ITankInfoContract
    ''' <summary>
    ''' Holding this handle keeps a lifetime token on the contract, so it is not released while the
    ''' adapter is still reachable.
    ''' </summary>
    Private _handle As ContractHandle

    Public Sub New(pContract As DalnoLix.Contract.ITankInfoContract)
        _contract = pContract
        If _contract IsNot Nothing Then
            ' The handle is only created for a non-Nothing contract. Members are still called
            ' without a check, so they fail on a Nothing contract.
            _handle = New ContractHandle(_contract)
        End If
    End Sub
    Public ReadOnly Property mConfig() As ITankConfigInfoAddInView Implements ITankInfoAddInView.mConfig
        Get
            ' A new view adapter is built on each read, so two reads may return different wrapper
            ' objects over the same contract.
            Return TankConfigInfoAddInExchange.contractToViewAdapter(_contract.mConfig)
        End Get
    End Property

    Public ReadOnly Property mData() As ITankDataInfoAddInView Implements ITankInfoAddInView.mData
        Get
            Return TankDataInfoAddInExchange.contractToViewAdapter(_contract.mData)
        End Get
    End Property


    Public Sub saveHistoryDataForApp(pAppGID As System.Guid, pUserData1 As String, pUserData2 As String, pUserData3 As String) Implements DalnoLix.AddView.ITankInfoAddInView.saveHistoryDataForApp
        _contract.saveHistoryDataForApp(pAppGID, pUserData1, pUserData2, pUserData3)
    End Sub
    Public Function calculate() As SuccessFailResult Implements ITankInfoAddInView.calculate
        Return _contract.calculate()
    End Function
End Class

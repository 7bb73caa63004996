''' <summary>
''' Exposes a host tank to an add-in as ITankInfoContract. The configuration and live data are
''' wrapped on each read by their own adapters, while saveHistoryDataForApp and calculate forward to
''' the host view. viewToContractAdapter returns Nothing for Nothing and otherwise builds a new
''' wrapper on every call.
''' </summary>
Public Class TankInfoHostAdapter

    Friend Shared Function viewToContractAdapter(pView As ITankInfoHostView) As DalnoLix.Contract.ITankInfoContract
        If pView Is Nothing Then
            Return Nothing
        Else
            Return New TankInfoViewToContractHostAdapter(pView)
        End If
    End Function

    Friend Shared Function contractToviewAdapter(pView As DalnoLix.Contract.ITankInfoContract) As ITankInfoHostView
        Return Nothing
    End Function

End Class
Public Class TankInfoViewToContractHostAdapter
    Inherits System.AddIn.Pipeline.ContractBase
    Implements DalnoLix.Contract.ITankInfoContract


    Private _view As ITankInfoHostView

    Public Sub New(pView As ITankInfoHostView)
        _view = pView
    End Sub

    ReadOnly Property mConfig() As DalnoLix.Contract.ITankConfigInfoContract Implements DalnoLix.Contract.ITankInfoContract.mConfig
        Get
            ' Each read builds its wrapper anew. The data goes through TankDataInfoHostExchange,
            ' so data that came from the add-in is handed back as its original contract.
            Return TankConfigInfoHostAdapter.viewToContractAdapter(_view.mConfig)
        End Get
    End Property
    ReadOnly Property mData() As DalnoLix.Contract.ITankDataInfoContract Implements DalnoLix.Contract.ITankInfoContract.mData
        Get
            Return TankDataInfoHostExchange.viewToContractAdapter(_view.mData)
        End Get
    End Property

    Public Sub saveHistoryDataForApp(pAppGID As System.Guid, pUserData1 As String, pUserData2 As String, pUserData3 As String) Implements DalnoLix.Contract.ITankInfoContract.saveHistoryDataForApp
        _view.saveHistoryDataForApp(pAppGID, pUserData1, pUserData2, pUserData3)
    End Sub

    Public Function calculate() As SuccessFailResult Implements DalnoLix.Contract.ITankInfoContract.calculate
        Return _view.calculate
    End Function
End Class

' Converts tank history objects between contract and view form. An existing adapter is unwrapped
' rather than wrapped again, so an object that crosses back returns as the original.
Imports DalnoLix.Contract
Public Class TankHistoryAddInExchange

    Friend Shared Function contractToViewAdapter(ByVal pContract As ITankHistoryContract) As DalnoLix.AddView.ITankHistoryAddInView
        If pContract Is Nothing Then
            Return Nothing
        ElseIf System.Runtime.Remoting.RemotingServices.IsObjectOutOfAppDomain(pContract) = False AndAlso pContract.GetType.Equals(GetType(TankHistoryViewToContractAddInAdapter)) Then
            Return DirectCast(pContract, TankHistoryViewToContractAddInAdapter).getSourceView
        Else
            Return New TankHistoryContractToViewAddInAdapter(pContract)
        End If
    End Function

    Friend Shared Function viewToContractAdapter(ByVal pView As DalnoLix.AddView.ITankHistoryAddInView) As ITankHistoryContract
        If pView Is Nothing Then
            Return Nothing
        ElseIf System.Runtime.Remoting.RemotingServices.IsObjectOutOfAppDomain(pView) = False AndAlso pView.GetType.Equals(GetType(TankHistoryContractToViewAddInAdapter)) Then
            Return DirectCast(pView, TankHistoryContractToViewAddInAdapter).getSourceContract
        Else
            Return New TankHistoryViewToContractAddInAdapter(pView)
        End If
    End Function

End Class

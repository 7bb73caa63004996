' Factory helpers that convert tank contracts into add-in views. A Nothing contract yields Nothing
' rather than an adapter that wraps nothing.
Imports System.AddIn.Pipeline

Imports DalnoLix.AddView
Imports DalnoLix.Contract

Public Class TankInfoAddInAdapter
    Friend Shared Function contractToViewAdapter(ByVal pContract As ITankInfoContract) As ITankInfoAddInView
        If pContract Is Nothing Then Return Nothing
        Return New TankInfoContractToViewAddInAdapter(pContract)
    End Function
    Friend Shared Function viewToContractAdapter(ByVal pContract As ITankInfoAddInView) As ITankInfoContract
        Return Nothing
    End Function
End Class

' Turns a tank-history host view into a pipeline contract by wrapping it in
' TankHistoryViewToContractHostAdapter, creating one new adapter per call.
#Region "importd"
Imports System.AddIn.Pipeline
Imports System.AddIn.Contract
Imports DalnoLix.ShareModuleV201

Imports DalnoLix.Contract
Imports DalnoLix.HostView
Imports Lorvinix.ShareModuleV200
#End Region

Public Class TankHistoryHostExchange


   Friend Shared Function contractToViewAdapter(ByVal pContract As ITankHistoryContract) As ITankHistoryHostView
       Return Nothing
   End Function
   Friend Shared Function viewToContractAdapter(ByVal pView As ITankHistoryHostView) As ITankHistoryContract
       ' A Nothing view maps to a Nothing contract instead of to a wrapper.
       If pView Is Nothing Then Return Nothing

       Return New TankHistoryViewToContractHostAdapter(pView)

   End Function


End Class

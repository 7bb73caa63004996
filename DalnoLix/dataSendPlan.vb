' Plain record for one plan: provider, customer and goods codes, current and sent amounts, state
' and merge amounts.
#Region "介质"

Public Class dataSendPlan
    Public id As Integer
    Public sn As String
    Public providerCode As String
    Public customerCode As String
    Public goodsCode As String
    Public currentAmount As Double
    Public sendAmount As Double
    Public state As StatusEnum
    Public mergeOut As Double
    Public mergeIn As Double
End Class
#End Region

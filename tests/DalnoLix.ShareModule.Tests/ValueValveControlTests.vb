Imports DalnoLix.ShareModule
Imports Xunit

' The value valve: a value the same as the key's last one is held back until its timeout runs out,
' a changed value passes at once.
Public Class ValueValveControlTests

    <Fact>
    Public Sub ADecimalListWhoseValuesChangeButNotTheirSumPasses()
        Using lValve As New DecimalValueValveControl
            Dim lKeys = {"T01", "Level"}
            Assert.True(lValve.filterList(lKeys, {1D, 2D}).isOK)
            Assert.True(lValve.filterList(lKeys, {1D, 2D}).isCancel)
            Assert.True(lValve.filterList(lKeys, {2D, 1D}).isOK)
        End Using
    End Sub
End Class

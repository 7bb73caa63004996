Imports DalnoLix.Contracts.TankMonitor.V1
Imports DalnoLix.Entity
Imports Xunit

' A record of a tank's additional data, as the V1 tank contract hands it out.
Public Class TankAdditionalDataTests

    <Fact>
    Public Sub ARecordWithoutListTextGivesEmptyListsThroughTheContract()
        Dim lData As IETTankAdditionalData = New ETTankAdditionalData(Guid.NewGuid) With {.fDensityList = "", .fTemperatureList = "not json"}
        Assert.Empty(lData.mDensityList)
        Assert.Empty(lData.mTemperatureList)
    End Sub
End Class

Imports DalnoLix.Entity
Imports Lorvinix.Contracts.Share
Imports Xunit

' The mixed density of a tank: the average of the servo density points inside the sampling window
' around the sampling level, else the point nearest that level, else a failure.
Public Class MixDensityTests

    Private Function point(pHeight As Decimal?, pDensity As Decimal?) As ServoDensityItem
        Return New ServoDensityItem With {.mMeterHeight = pHeight, .mDensityValue = pDensity}
    End Function

    <Fact>
    Public Sub TheWindowAverageIsTakenRoundedToThreePlaces()
        ' Sampling level 1000 with the default margins gives the window 500..2000 (both ends in).
        Dim lMix As New TankConfig_MixDensity()
        Dim lPoints As New List(Of ServoDensityItem) From {
            point(400D, 0.9D), point(500D, 0.8512D), point(2000D, 0.8525D), point(2100D, 0.7D)}
        Dim lResult = lMix.getSamplingAvgDensity(lPoints)
        Assert.Equal(EMSuccessFail.resultSuccess, lResult.mResult)
        Assert.Equal(0.852D, lResult.mValue)
    End Sub

    <Fact>
    Public Sub WithNoPointInTheWindowTheNearestPointOrAFailureIsGiven()
        Dim lMix As New TankConfig_MixDensity()
        Dim lPoints As New List(Of ServoDensityItem) From {point(3000D, 0.81D), point(200D, 0.83456D)}
        ' 200 is 800 from the sampling level, 3000 is 2000 away.
        Assert.Equal(0.835D, lMix.getSamplingAvgDensity(lPoints).mValue)

        lMix.mGetNearbyWhenNoValue = False
        Dim lFail = lMix.getSamplingAvgDensity(lPoints)
        Assert.Equal(EMSuccessFail.resultFail, lFail.mResult)
        Assert.False(String.IsNullOrEmpty(lFail.mInfo))
        Assert.Equal(EMSuccessFail.resultFail, lMix.getSamplingAvgDensity(New List(Of ServoDensityItem)).mResult)
    End Sub
End Class

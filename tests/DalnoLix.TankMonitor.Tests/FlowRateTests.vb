Imports DalnoLix.TankMonitor

''' <summary>
''' The flow rates of a tank as its flow calculator takes them: the readings of a sampling window
''' averaged, and the new rate blended with the average of the earlier ones.
''' </summary>
Public Class FlowRateTests
    ''' <summary>
    ''' A window where one reading lacks the weight (no density then) averages the weight over the
    ''' readings that have it; an empty tank's window averages to 0, a reading, not a missing one.
    ''' </summary>
    <Fact>
    Public Sub WindowAveragesCountOnlyTheReadingsTheyHave()
        Dim lWindow As New FlowCalcData
        lWindow.add(1000, 50, 40000)
        lWindow.add(1000, 50, Nothing)
        Assert.Equal(40000.0, lWindow.avg.mWeight)

        Dim lEmpty As New FlowCalcData
        lEmpty.add(0, 0, 0)
        lEmpty.add(0, 0, 0)
        Dim lAverage As FlowCalcData = lEmpty.avg
        Assert.Equal({0.0, 0.0, 0.0}, {lAverage.mLevel, lAverage.mVolume, lAverage.mWeight})
    End Sub

    ''' <summary>
    ''' A tank that was filling (10 mm/h on average) and now empties (-30 mm/h): the blended rate
    ''' lies between the two.
    ''' </summary>
    <Fact>
    Public Sub BlendedRateOfAReversedFlowLiesBetweenItsInputs()
        Dim lFlow As FlowEventArgs = FlowEventArgs.fitFlow(New FlowEventArgs(10, 100, 80), New FlowEventArgs(-30, -300, -240), False, 0, 0)
        Assert.InRange(lFlow.mLevelFlow, -30.0, 10.0)
        Assert.InRange(lFlow.mVolumeFlow, -300.0, 100.0)
        Assert.InRange(lFlow.mWeightFlow, -240.0, 80.0)
    End Sub
End Class

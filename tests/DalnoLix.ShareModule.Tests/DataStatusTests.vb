Imports DalnoLix.Contracts.Base
Imports DalnoLix.ShareModule
Imports Lorvinix.Contracts.Share
Imports Xunit

' The status rules of DataStatusManage: one range alarm at a time, single flags only, the manual
' lock on received values and the messages kept per flag.
Public Class DataStatusTests

    <Fact>
    Public Sub ARangeAlarmReplacesTheOtherRangeAlarms()
        Dim lStatus As New DataStatusManage(EMDataStatus.commonStatus, "", "Level")
        Assert.True(lStatus.applyAlarmStatus(EMDataStatus.ha, "above the high limit").isTrue)
        Assert.True(lStatus.applyAlarmStatus(EMDataStatus.hh, "above the high-high limit").isTrue)

        Assert.True(lStatus.containStatus(EMDataStatus.hh))
        Assert.False(lStatus.containStatus(EMDataStatus.ha))
        Assert.Equal("above the high-high limit", lStatus.getStatusString(EMDataStatus.hh Or EMDataStatus.ha))

        ' A flag that is no alarm is not taken as one.
        Assert.Equal(EMSuccessFail.resultDoNothing, lStatus.applyAlarmStatus(EMDataStatus.noneValue).mResult)
        ' A value that is not one flag is refused.
        Assert.Equal(EMSuccessFail.resultFail, lStatus.applySingleStatus(EMDataStatus.la Or EMDataStatus.ll).mResult)
        Assert.False(lStatus.containStatus(EMDataStatus.la))
    End Sub

    <Fact>
    Public Sub AManualValueLocksOutReceivedValuesUntilItIsClosed()
        Dim lStatus As New DataStatusManage("Temperature")
        Dim lField As Decimal? = 20.5D

        lStatus.receiveData(lField, 21D)
        Assert.Equal(21D, lField)
        Assert.False(lStatus.valueLocked())

        lStatus.setManualValue(lField, 30D, "typed in")
        Assert.Equal(30D, lField)
        Assert.True(lStatus.isManualStatus())
        Assert.True(lStatus.isHighLevelStatus(EMDataStatus.manualValue))

        ' The gauge's value is refused while the manual value stands, with the manual text.
        Assert.NotEqual(EMSuccessFail.resultSuccess, lStatus.receiveData(lField, 22D).mResult)
        Assert.Equal(30D, lField)
        Dim lRefused = lStatus.checkBeforeReceive(22D)
        Assert.Equal(EMSuccessFail.resultFail, lRefused.mResult)
        Assert.False(String.IsNullOrEmpty(lRefused.mInfo))

        lStatus.closeManualValueOnly()
        lStatus.receiveData(lField, 22D)
        Assert.Equal(22D, lField)
    End Sub

    <Fact>
    Public Sub ANullValueIsNoneEffectiveAndANewValueMakesItEffectiveAgain()
        Dim lStatus As New DataStatusManage("Density")
        Dim lField As Decimal? = 850D
        lStatus.setNullValue(lField)
        Assert.Null(lField)
        Assert.True(lStatus.isNullValue())
        Assert.True(lStatus.isNoneEffectiveStatus())

        lStatus.receiveData(lField, 851D)
        Assert.Equal(851D, lField)
        Assert.False(lStatus.containStatus(EMDataStatus.noneValue))
    End Sub

    <Fact>
    Public Sub StoredStatusTextThatIsCutOffGivesAnEmptyStatus()
        Dim lText As String = DataStatusAssist.serialize(New DataStatusManage("Level"))
        Dim lCut As String = lText.Substring(0, lText.Length \ 2)

        Assert.NotNull(DataStatusAssist.deserialize(lCut))
        Assert.NotNull(DataStatusManage.deserialize(lCut))
        Assert.Null(DataStatusAssist.deserialize(Of DataStatusManage)(lCut))
    End Sub
End Class

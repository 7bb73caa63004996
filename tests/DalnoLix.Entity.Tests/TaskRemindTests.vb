' Checks when TM_Data_TankTask_Remind.remaindNeed reports a reminder as a task's level nears its
' expected value. Each test feeds one reminder a series of levels and reads isYes or isNo, and at
' the last step also mNext.
Imports DalnoLix.Entity
Imports Lorvinix.Contracts.Share
Imports Lorvinix.ShareModule
Imports Xunit

' The task reminder: alerts at even steps before a task's expected value, in the direction of the
' task (input and switch-in raise the level, output and switch-out lower it).
Public Class TaskRemindTests

    <Fact>
    Public Sub ARisingTaskAlertsAtEachStepBeforeTheTargetAndThenAtTheTarget()
        ' With expected value 1000, surge 300 and 3 reminders, the alert points are 700, 800 and
        ' 900, then 1000. Levels between them (650, 750, 950) get no alert.
        Dim lRemind As New TM_Data_TankTask_Remind With {.fExpectedValue = 1000, .fValueSurge = 300, .fRemaindNumberBeforeEnd = 3}
        Const cInput As Integer = 1
        Assert.True(lRemind.remaindNeed(650, cInput).isNo)
        Dim lStep = lRemind.remaindNeed(700, cInput)
        Assert.True(lStep.isYes)
        Assert.Equal(EMNextStep.nextContinue, lStep.mNext)
        Assert.True(lRemind.remaindNeed(750, cInput).isNo)
        Assert.True(lRemind.remaindNeed(800, cInput).isYes)
        Assert.True(lRemind.remaindNeed(900, cInput).isYes)
        Assert.True(lRemind.remaindNeed(950, cInput).isNo)
        Dim lEnd = lRemind.remaindNeed(1000, cInput)
        Assert.True(lEnd.isYes)
        Assert.Equal(EMNextStep.nextEnd, lEnd.mNext)
    End Sub

    <Fact>
    Public Sub AFallingTaskAlertsGoingDownAndOtherTasksNever()
        Const cOutput As Integer = 2
        ' Falling toward 200 with surge 300, the first alert point is 500, so 550 gets none.
        Dim lRemind As New TM_Data_TankTask_Remind With {.fExpectedValue = 200, .fValueSurge = 300, .fRemaindNumberBeforeEnd = 3}
        Assert.True(lRemind.remaindNeed(550, cOutput).isNo)
        Assert.True(lRemind.remaindNeed(500, cOutput).isYes)

        Dim lOther As New TM_Data_TankTask_Remind With {.fExpectedValue = 200, .fValueSurge = 300, .fRemaindNumberBeforeEnd = 3}
        ' Task type 16 gets no alert, whatever the level.
        Assert.True(lOther.remaindNeed(100, 16).isNo)
    End Sub
End Class

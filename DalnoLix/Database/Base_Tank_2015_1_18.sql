-- Upgrade script Base_Tank_2015_1_18 (My.Resources.Base_Tank_2015_1_18, run by DBUpdate.updateDB).
-- Base_Tank: floating roof, ball tank and dead-zone parameters.
ALTER TABLE [dbo].[Base_Tank] ADD
    [fFuDingWeight] float NULL DEFAULT ((0)),
    [fFuDingZhiChengHeight] float NULL DEFAULT ((0)),
    [fFloatTrayCalcByWeight] bit NULL DEFAULT ((0)),
    [fFuDingBeginHeight] float NULL DEFAULT ((0)),
    [fNotMeasure1H] float NULL DEFAULT ((0)),
    [fNotMeasure1L] float NULL DEFAULT ((0)),
    [fNotMeasure2H] float NULL DEFAULT ((0)),
    [fNotMeasure2L] float NULL DEFAULT ((0)),
    [fBallTankRadii] float NULL DEFAULT ((0)),
    [fZeroLocation] float NULL DEFAULT ((0)),
    [fEmptyVolume] float NULL DEFAULT ((0))
GO

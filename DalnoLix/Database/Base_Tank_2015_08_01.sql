-- Upgrade script Base_Tank_2015_08_01 (My.Resources.Base_Tank_2015_08_01, run by DBUpdate.updateDB).
-- Base_Tank: flow and temperature limits.
ALTER TABLE [dbo].[Base_Tank] ADD
    [fMinVolumeFlow] float NULL DEFAULT ((30)),
    [fMaxVolumeFlow] float NULL DEFAULT ((10000)),
    [fMaxLevelFlow] float NULL DEFAULT ((10000)),
    [fMinLevelFlow] float NULL DEFAULT ((0)),
    [fMaxWeightFlow] float NULL DEFAULT ((10000)),
    [fMinWeightFlow] float NULL DEFAULT ((30.0)),
    [fMinTemperature] decimal(18,6) NULL DEFAULT ((-300.0)),
    [fMaxTemperature] decimal(18,6) NULL DEFAULT ((200.0))
GO

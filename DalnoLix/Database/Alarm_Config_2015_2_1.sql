-- Upgrade script Alarm_Config_2015_2_1 (My.Resources.Alarm_Config_2015_2_1, run by DBUpdate.updateDB).
-- Alarm_Config: temporary alarm values.
ALTER TABLE [dbo].[Alarm_Config] ADD
    [enableTempChangeAlertValue] bit NULL DEFAULT ((0)),
    [tempAlertValue] float NULL,
    [enableClearTempAlertValue] bit NULL DEFAULT ((0)),
    [inTempAlert] bit NULL DEFAULT ((0)),
    [fChangeAlertBaseValue] float NULL
GO

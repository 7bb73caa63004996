-- Upgrade script Alarm_Config_2015_08_01 (My.Resources.Alarm_Config_2015_08_01, run by DBUpdate.updateDB).
-- Alarm_Config: dynamic alarm values, operator sound switch, entity title.
ALTER TABLE [dbo].[Alarm_Config] ADD
    [enableDynamicChangeAlertValue] bit NULL DEFAULT ((0)),
    [dynamicAlertValue] float NULL,
    [disableOperatorCloseSound] bit NULL DEFAULT ((0)),
    [fAlertEntityTitle] nvarchar(100) NULL
GO

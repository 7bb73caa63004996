-- Upgrade script TM_Gauge_Config_2015_11_5 (My.Resources.TM_Gauge_Config_2015_11_5, run by DBUpdate.updateDB).
-- TM_Gauge_Config: gauge duty and the density, temperature and pressure measurement types.
ALTER TABLE [dbo].[TM_Gauge_Config] ADD
    [fGaugeDuty] int NULL DEFAULT ((0)),
    [fDensityMeasureType] int NULL DEFAULT ((0)),
    [fTemMeasureType] int NULL DEFAULT ((0)),
    [fPressMeasureType] int NULL DEFAULT ((0))
GO

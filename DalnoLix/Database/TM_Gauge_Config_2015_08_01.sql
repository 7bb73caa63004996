-- Upgrade script TM_Gauge_Config_2015_08_01 (My.Resources.TM_Gauge_Config_2015_08_01, run by DBUpdate.updateDB).
-- TM_Gauge_Config: level below which nothing is computed, pressure and density corrections.
ALTER TABLE [dbo].[TM_Gauge_Config] ADD
    [mNotCalcBelow] float NULL DEFAULT ((0)),
    [mAutoPressureToDensity] bit NULL DEFAULT ((0)),
    [p2AsAirPressure] bit NULL DEFAULT ((0)),
    [mLP] float NULL DEFAULT ((0)),
    [mDensityRevise] float NULL DEFAULT ((0))
GO

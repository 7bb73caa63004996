-- Upgrade script TM_Gauge_Data_2015_11_6 (My.Resources.TM_Gauge_Data_2015_11_6, run by DBUpdate.updateDB).
-- TM_Gauge_Data: CE/MY/P7 values, servo and measured density, SPU/XPU errors, disconnection, average temperature.
ALTER TABLE [dbo].[TM_Gauge_Data] ADD
    [mAvgTemperature] decimal(18,6) NULL,
    [mAvgTemInstallLocation] decimal(18,6) NULL,
    [mAvgTemMIValue] decimal(18,6) NULL,
    [mAvgTemInstallHeight] decimal(18,6) NULL,
    [fCE] decimal(18,6) NULL,
    [fCEStatus] nvarchar(500) NULL,
    [fMY] decimal(18,6) NULL,
    [fMYStatus] nvarchar(500) NULL,
    [fP7] decimal(18,6) NULL,
    [fP7Status] nvarchar(500) NULL,
    [fSPUError] nvarchar(500) NULL,
    [fXPUError] nvarchar(500) NULL,
    [fDisconnection] bit NULL DEFAULT ((0)),
    [fServoDensityTime] datetime NULL,
    [fServoDensity] decimal(18,6) NULL,
    [fServoDensityStatus] nvarchar(500) NULL,
    [fMeasureDensityTime] datetime NULL,
    [fMeasureDensity] decimal(18,6) NULL,
    [fMeasureDensityStatus] nvarchar(500) NULL
GO

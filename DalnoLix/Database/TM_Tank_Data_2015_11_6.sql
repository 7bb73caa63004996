-- Upgrade script TM_Tank_Data_2015_11_6 (My.Resources.TM_Tank_Data_2015_11_6, run by DBUpdate.updateDB).
-- TM_Tank_Data: HIMS, servo and measured density, TC, P7, CE and MY.
ALTER TABLE [dbo].[TM_Tank_Data] ADD
    [fHIMSDensity] decimal(18,6) NULL,
    [fHIMSDensityStatus] nvarchar(500) NULL,
    [fHIMSDensityTime] datetime NULL,
    [fServoDensity] decimal(18,6) NULL,
    [fServoDensityStatus] nvarchar(500) NULL,
    [fMeasureDensity] decimal(18,6) NULL,
    [fMeasureDensityStatus] nvarchar(500) NULL,
    [fMeasureDensityTime] datetime NULL,
    [fTC] decimal(18,6) NULL,
    [fTCStatus] nvarchar(500) NULL,
    [fP7] decimal(18,6) NULL,
    [fP7Status] nvarchar(500) NULL,
    [fCE] decimal(18,6) NULL,
    [fCEStatus] nvarchar(500) NULL,
    [fMY] decimal(18,6) NULL,
    [fMYStatus] nvarchar(500) NULL
GO

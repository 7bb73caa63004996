-- Upgrade script TM_Config_Rang_Create_2014_12 (My.Resources.TM_Config_Rang_Create_2014_12, run by DBUpdate.updateDB).
-- TM_Config_Rang: ranges and over-time limits of the measured values (ETRangConfig).
CREATE TABLE [dbo].[TM_Config_Rang] (
    [mGID] uniqueidentifier NOT NULL,
    [fObjectGID] uniqueidentifier NULL,
    [fObjectType] int NULL DEFAULT ((0)),
    [fGaugeType] int NULL DEFAULT ((0)),
    [fKey] nvarchar(50) NULL,
    [fMin] float NULL,
    [fSafeMin] float NULL,
    [fMax] float NULL,
    [fSafeMax] float NULL,
    [fUnitClass] int NULL DEFAULT ((0)),
    [fIsImportData] bit NULL DEFAULT ((0)),
    [fOverTime] int NULL,
    [mLastTime] datetime NULL,
    [mLastUser] nvarchar(50) NULL,
    [mRemark] nvarchar(250) NULL,
    CONSTRAINT [PK_TM_Config_Rang] PRIMARY KEY CLUSTERED ([mGID] ASC)
)
GO

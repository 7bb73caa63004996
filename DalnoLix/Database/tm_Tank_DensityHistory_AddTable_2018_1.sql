-- Format string: String.Format(text, tableName) creates the density history table of one tank,
-- "TM_Tank_DensityHistory_" + tank GID (DalnoLix.TankMonitor DADensityHistory.linkInsert through mBase.tm_Tank_DensityHistory_AddTable_2018_1()).
CREATE TABLE [dbo].[{0}] (
    [fOuterExtendString] nvarchar(max) NULL,
    [fInnerExtendString] nvarchar(max) NULL,
    [fSaveTime] datetime NOT NULL,
    [fGaugeGID] uniqueidentifier NULL,
    [fLevel] float NULL DEFAULT ((0)),
    [fTem] float NULL DEFAULT ((0)),
    [fServoAvg] float NULL,
    [fHims] float NULL,
    [fMeasureDensity] decimal(18,6) NULL,
    [fObsDensity] decimal(18,6) NULL,
    [fObsTem] decimal(18,6) NULL,
    [fRefDensity] decimal(18,6) NULL,
    [fP1] float NULL,
    [fP7] decimal(18,6) NULL,
    [fSaveFlag] int NULL DEFAULT ((0)),
    CONSTRAINT [PK_{0}] PRIMARY KEY CLUSTERED ([fSaveTime] ASC)
)
GO

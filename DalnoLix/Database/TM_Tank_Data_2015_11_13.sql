-- Upgrade script TM_Tank_Data_2015_11_13 (My.Resources.TM_Tank_Data_2015_11_13, run by DBUpdate.updateDB).
-- TM_Tank_Data: user data, floating roof volume and weight, mandatory weight and correction, CTSh.
ALTER TABLE [dbo].[TM_Tank_Data] ADD
    [fUserData1] nvarchar(250) NULL,
    [fUserData2] nvarchar(250) NULL,
    [fUserData3] nvarchar(250) NULL,
    [fFloatTrayVolume] decimal(18,6) NULL,
    [fFloatTrayVolumeStatus] nvarchar(500) NULL,
    [fFloatTrayWeight] decimal(18,6) NULL,
    [fFloatTrayMassStatus] nvarchar(500) NULL,
    [fMandatoryWeight] decimal(18,6) NULL,
    [fWeightCorrection] decimal(18,6) NULL,
    [fMassCorrectionStatus] nvarchar(500) NULL,
    [fCTSh] decimal(18,6) NULL,
    [fCTShStatus] nvarchar(500) NULL
GO

-- Upgrade script TM_Tank_Data_ShortHistory_AddInnerExtend_2016_2_17 (My.Resources.TM_Tank_Data_ShortHistory_AddInnerExtend_2016_2_17, run by DBUpdate.updateDB).
-- TM_Tank_Data_ShortHistory: the extend columns.
ALTER TABLE [dbo].[TM_Tank_Data_ShortHistory] ADD
    [fInnerExtendObjectType] nvarchar(100) NULL,
    [fInnerExtendString] nvarchar(max) NULL,
    [fOuterExtendString] nvarchar(max) NULL
GO

-- Upgrade script TM_Tank_Data_Snape_AddInnerExtend_2016_2_17 (My.Resources.TM_Tank_Data_Snape_AddInnerExtend_2016_2_17, run by DBUpdate.updateDB).
-- TM_Tank_Data_Snape: the extend columns.
ALTER TABLE [dbo].[TM_Tank_Data_Snape] ADD
    [fInnerExtendObjectType] nvarchar(100) NULL,
    [fInnerExtendString] nvarchar(max) NULL,
    [fOuterExtendString] nvarchar(max) NULL
GO

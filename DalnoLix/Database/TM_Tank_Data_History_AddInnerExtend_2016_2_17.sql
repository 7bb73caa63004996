-- Upgrade script TM_Tank_Data_History_AddInnerExtend_2016_2_17 (My.Resources.TM_Tank_Data_History_AddInnerExtend_2016_2_17, run by DBUpdate.updateDB).
-- TM_Tank_Data_History: the extend columns.
ALTER TABLE [dbo].[TM_Tank_Data_History] ADD
    [fInnerExtendObjectType] nvarchar(100) NULL,
    [fInnerExtendString] nvarchar(max) NULL,
    [fOuterExtendString] nvarchar(max) NULL
GO

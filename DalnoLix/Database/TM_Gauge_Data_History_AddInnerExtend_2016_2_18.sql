-- Upgrade script TM_Gauge_Data_History_AddInnerExtend_2016_2_18 (My.Resources.TM_Gauge_Data_History_AddInnerExtend_2016_2_18, run by DBUpdate.updateDB).
-- TM_Gauge_Data_History: the extend columns.
ALTER TABLE [dbo].[TM_Gauge_Data_History] ADD
    [fInnerExtendString] nvarchar(max) NULL,
    [fOuterExtendString] nvarchar(max) NULL
GO

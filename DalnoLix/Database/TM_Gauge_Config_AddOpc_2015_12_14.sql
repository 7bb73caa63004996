-- Upgrade script TM_Gauge_Config_AddOpc_2015_12_14 (My.Resources.TM_Gauge_Config_AddOpc_2015_12_14, run by DBUpdate.updateDB).
-- TM_Gauge_Config: the OPC items of an OPC gauge.
ALTER TABLE [dbo].[TM_Gauge_Config] ADD
    [fOPCItems] nvarchar(max) NULL
GO

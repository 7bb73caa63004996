-- Upgrade script Config_OPCClientConnectInfo_Create_2015_12_18 (My.Resources.Config_OPCClientConnectInfo_Create_2015_12_18, run by DBUpdate.updateDB).
-- Config_OPCClientConnectInfo: OPC server connections (new table).
CREATE TABLE [dbo].[Config_OPCClientConnectInfo] (
    [fGID] uniqueidentifier NOT NULL,
    [fReceiveDelay] int NULL DEFAULT ((0)),
    [fCommGID] uniqueidentifier NULL,
    [fRemark] nvarchar(150) NULL,
    [fLastUser] nvarchar(50) NULL,
    [fLastTime] datetime NULL,
    [fModule] int NULL DEFAULT ((0)),
    [fProtocolType] int NULL DEFAULT ((0)),
    [fPatrolInterval] int NULL DEFAULT ((0)),
    [fIsAssistant] bit NULL DEFAULT ((0)),
    [fAssistGID] uniqueidentifier NULL,
    [fHostName] nvarchar(50) NULL,
    [fGroupName] nvarchar(50) NULL,
    [fProgID] nvarchar(100) NULL,
    [fAllItemList] nvarchar(max) NULL,
    CONSTRAINT [PK_Config_OPCClientConnectInfo] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO

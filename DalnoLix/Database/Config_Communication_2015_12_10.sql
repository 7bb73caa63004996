-- Upgrade script Config_Communication_2015_12_10 (My.Resources.Config_Communication_2015_12_10, run by DBUpdate.updateDB).
-- Config_Communication: pause switch, protocol, assistant (backup) channel.
ALTER TABLE [dbo].[Config_Communication] ADD
    [fPause] bit NULL DEFAULT ((0)),
    [fProtocolType] int NULL DEFAULT ((0)),
    [fIsAssistant] bit NULL DEFAULT ((0)),
    [fAssistGID] uniqueidentifier NULL
GO

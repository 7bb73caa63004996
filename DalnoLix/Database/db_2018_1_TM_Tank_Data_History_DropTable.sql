-- Format string: drops the history table of one tank (DalnoLix.TankMonitor TankHistoryDataDBAccess.linkDelete through
-- mBase.db_2018_1_TM_Tank_Data_History_DropTable()).
DROP TABLE [dbo].[{0}]
GO

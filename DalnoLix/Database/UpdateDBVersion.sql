-- Last script of DBUpdate.updateDB: String.Format(My.Resources.UpdateDBVersion, mDBVersionCompatible) stamps the version.
ALTER FUNCTION [dbo].[FunVersion]()
RETURNS int
AS
BEGIN
    RETURN {0}
END
GO

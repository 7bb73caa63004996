/*
 * Supported database kinds, numbered in sequence from 1 to 6.
 */
namespace Lorvinix.DBProxy
{
	public enum SupportDb
	{
		oleDb = 1,
		sqlServer = 2,
		access = 3,
		odbc = 4,
		mysql=5,
        oracle=6,

    }
}

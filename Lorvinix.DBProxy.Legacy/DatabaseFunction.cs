/*
 * Database functions; getDate, valued 1, is the only member.
 */
namespace Lorvinix.DBProxy
{
    public enum DatabaseFunction
    {
        getDate = 1
    }
}

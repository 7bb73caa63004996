/*
 * Declares an empty internal class that has no members and no behaviour.
 */
namespace Lorvinix.DBProxy
{
    internal class JoinDefind
    {
    }
}

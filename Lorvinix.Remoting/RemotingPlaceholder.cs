/*
 * Declares an empty public class that has no members or behavior.
 */
namespace Lorvinix.Remoting
{
    public class RemotingPlaceholder
    {
    }
}

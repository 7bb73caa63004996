/*
 * Declares an empty public class that holds no members or behavior.
 */
namespace Lorvinix.Helper.VB
{
    public class VBHelperPlaceholder
    {
    }
}

/*
 * Declares a read-write pair of strings, a title and a value.
 */
namespace Lorvinix.DBProxy.DBArmor
{
    public interface IOuterExtendItem
    {
        string mTitle { get; set; }

        string mValue { get; set; }
    }
}

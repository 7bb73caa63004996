/*
 * Defines key strategies (only-key, auto-ID or GUID) and parameter kinds with distinct numeric
 * codes.
 */
namespace Lorvinix.Contracts.DBProxy
{
    public class DBProxyDefind
    {
    }
    public enum EMKeyType
    {
        kt_onlyKey=0,
        kt_autoID=1,
        kt_guid=2
    }
    public enum EMParameterType
    {
        normal = 1,
        DBFunction = 0x0010,
        Identity = 0x0040,
    }
}

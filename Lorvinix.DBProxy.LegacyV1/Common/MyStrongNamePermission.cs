/*
 * Static strong-name permission check whose single method returns true unconditionally.
 */
using System.Security.Permissions;

namespace Lorvinix.DBProxy.Common
{
    internal static class MyStrongNamePermission
    {
        internal static bool strongNamePermission()
        {
            return true;
        }
    }
}

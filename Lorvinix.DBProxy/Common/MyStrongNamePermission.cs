/*
 * Answers a strong-name permission query for code inside the assembly; strongNamePermission
 * returns true on every call.
 */
using System.Security;
using System.Security.Permissions;

namespace Lorvinix.DBProxy.Common
{
    internal static class MyStrongNamePermission
    {
        private static bool _FirstCheck = true;
        private static bool _AllowPermission = false;

        internal static bool strongNamePermission()
        {
            return true;
        }
    }
}

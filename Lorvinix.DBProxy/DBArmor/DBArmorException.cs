/*
 * Exception type for the DBArmor namespace, carrying a message and optionally the inner exception
 * that caused it.
 */
using System;

namespace Lorvinix.DBProxy.DBArmor
{
    public class DBArmorException : Exception
    {
        public DBArmorException(string pMessage)
            : base(pMessage)
        {
        }
        public DBArmorException(string pMessage, Exception pInnerException)
            : base(pMessage, pInnerException)
        {
        }
    }
}

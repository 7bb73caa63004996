using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 数据装甲的异常
    /// </summary>
    public class DBArmorException : Exception
    {
        /// <summary>
        /// Message-only form, with no inner exception.
        /// </summary>
        public DBArmorException(string pMessage) : base(pMessage) { }

        /// <summary>
        /// 数据库装甲异常
        /// </summary>
        /// <param name="pMessage"></param>
        /// <param name="pInnerException"></param>
        public DBArmorException(string pMessage, Exception pInnerException) : base(pMessage, pInnerException) { }
    }
}

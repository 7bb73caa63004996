/*
 * Defines two exception types. DBCreateException copies its message into Info, and
 * NeedConnectionException derives from DBProxyException, so handlers catching that base also catch
 * it.
 */
using System;


namespace Lorvinix.DBProxy
{
    /// <summary>
	/// DBCreateException 的摘要说明。
	/// </summary>
	public class DBCreateException : ApplicationException
	{
		#region

		public DBCreateException(string message)
			: base(message)
		{
            this.Info = message;
		}
		public DBCreateException(string message, Exception inner)
			: base(message, inner)
		{
            this.Info = message;
		}

	 
        /// <summary>
        /// Info starts empty, both constructors set it to the message, and callers may overwrite
        /// it.
        /// </summary>
        private string myInfo = string.Empty;
		public string Info
		{
			get
			{
				return myInfo;
			}
			set
			{
				myInfo = value;
			}
		}
        #endregion

	}

    public class NeedConnectionException : DBProxyException
    {
        public NeedConnectionException(String pMessage)
            : base(pMessage)
        {
        }
        public NeedConnectionException(String pMessage, Exception pInnerExp)
            : base(pMessage, pInnerExp)
        {

        }
    }
}

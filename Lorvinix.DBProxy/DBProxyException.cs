/*
 * Exception for database-proxy failures that keeps the message in Info and, through one
 * constructor, the SQL text in mSQL.
 */
using System; 

namespace Lorvinix.DBProxy
{
	/// <summary>
	/// DBProxyException 的摘要说明。
	/// </summary>
	public class DBProxyException : ApplicationException
	{
		#region
        public string mSQL = "";

		public DBProxyException(string message)
			: base(message)
		{
            this.Info = message;
		}

        /// <summary>
        /// This overload stores the SQL but leaves Info as string.Empty.
        /// </summary>
        public DBProxyException(string message,Exception inner,string pSQL)
            : base(message,inner)
        {
            mSQL = pSQL;
        }

		public DBProxyException(string message, Exception inner)
			: base(message, inner)
		{ 
            this.Info = message;
		}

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
}

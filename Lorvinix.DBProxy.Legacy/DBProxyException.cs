/*
 * Exception types for the proxy layer. DBProxyException keeps a copy of the message in Info and
 * can carry SQL text in mSQL. DBCreateException is a separate ApplicationException with the same
 * Info pattern. NeedConnectionException derives from DBProxyException for connection errors.
 */
namespace Lorvinix.DBProxy
{
	using System;

	/// <summary>
	/// DBProxy.NET异常类。
	/// </summary>
	public class DBProxyException:System.ApplicationException
	{
		private string myInfo = string.Empty;
		/// <summary>
		/// Stays empty unless the three-argument constructor is used.
		/// </summary>
		public string mSQL="";

		public DBProxyException(string message):base(message)
		{
			this.Info=message;
		}
		/// <summary>
		/// This overload sets mSQL but not Info, so Info stays an empty string.
		/// </summary>
		public DBProxyException(string message,Exception inner,string pSQL):base(message,inner)
		{
			this.mSQL=pSQL;
		}
		public DBProxyException(string message,Exception inner):base(message,inner)
		{
			this.Info=message;
		}

		public string Info
		{
			get
			{
				return myInfo;
			}
			set
			{
				this.myInfo=value;
			}
		}
	}

	public class DBCreateException:System.ApplicationException
	{
		private string myInfo = string.Empty;

		public DBCreateException(string message):base(message)
		{
			this.Info=message;
		}
		public DBCreateException(string message,Exception inner):base(message,inner)
		{
			this.Info=message;
		}

		public string Info
		{
			get
			{
				return myInfo;
			}
			set
			{
				this.myInfo=value;
			}
		}
	}

	/// <summary>
	/// 数据库代理类的连接异常
	/// </summary>
    public class NeedConnectionException : DBProxyException
	{
        public NeedConnectionException(string pMessage)
            : base(pMessage)
        {

        }
        public NeedConnectionException(string pMessage, System.Exception pInnerExp)
            : base(pMessage, pInnerExp)
        {
        }

    }

}

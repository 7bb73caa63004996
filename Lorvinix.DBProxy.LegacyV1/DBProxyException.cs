/*
 * Proxy exception carrying an Info string and SQL text in mSQL. Only the constructor taking pSQL
 * sets mSQL, and that one leaves Info empty.
 */
namespace Lorvinix.DBProxy {
	using System;

	public class DBProxyException : ApplicationException {

		public string mSQL = "";

		public DBProxyException(string message)
            : base(message) {
			Info = message;
		}

        public DBProxyException(string message, Exception inner, string pSQL)
            : base(message, inner) {
            mSQL = pSQL;
        }

		public DBProxyException(string message, Exception inner)
            : base(message, inner) {
            Info = message;
		}

		private string myInfo = string.Empty;
		public string Info {
			get { return myInfo; }
			set { myInfo = value; }
		}
	}
}

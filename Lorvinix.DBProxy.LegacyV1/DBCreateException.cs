/*
 * Exception for database creation failures whose Info property starts as the message text and can
 * be reassigned independently of Message.
 */
namespace Lorvinix.DBProxy {
	using System;

	public class DBCreateException : ApplicationException {

		public DBCreateException(string message)
			: base(message) {
			Info = message;
		}

		public DBCreateException(string message, Exception inner)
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

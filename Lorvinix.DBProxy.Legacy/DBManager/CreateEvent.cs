using System.Data.SqlClient;
using Lorvinix.DBProxy.Common;

namespace Lorvinix.DBProxy.DBManager
{
	/// <summary>
	/// Create系列Event
	/// </summary>
	public delegate void CreateEventHandler(object sender, FireEventArgs e);
}

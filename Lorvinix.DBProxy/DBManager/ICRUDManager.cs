/*
 * Defines CreateEventHandler, a delegate taking a sender object and FireEventArgs.
 */
using Lorvinix.DBProxy.DBArmor;

namespace Lorvinix.DBProxy.DBManager
{
    public delegate void CreateEventHandler(object sender, FireEventArgs e);
}

/*
 * Delegate type for create events that carries a FireEventArgs payload.
 */
namespace Lorvinix.DBProxy.DBManager
{
    public delegate void CreateEventHandler(object sender, FireEventArgs e);
}

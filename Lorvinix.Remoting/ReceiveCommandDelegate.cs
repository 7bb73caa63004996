/*
 * Callback signature taking a command name and two string parameters.
 */
namespace Lorvinix.Remoting
{
    public delegate void ReceiveCommandDelegate(string pCommand, string pParameter, string pParameter2);
}

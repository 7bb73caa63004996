using System.Net.Sockets;

namespace Lorvinix.Remoting
{
    /// <summary>
    /// The master's side of a link: a client the listener accepted; reading starts at once.
    /// </summary>
    public class RemotingConnectionForServer : RemotingConnection
    {
        public RemotingConnectionForServer(IRemotingHandler pManager, TcpClient pClient)
            : base(pManager, pClient)
        {
        }
    }
}

using System.Net.Sockets;

namespace Lorvinix.Remoting
{
    /// <summary>
    /// What RemotingServer and RemotingConnection call on the manager that owns them: LorvinixRemoting
    /// or RedundancyHandler.
    /// </summary>
    public interface IRemotingHandler
    {
        void raiseEventRemotingMessage(EnumRemotingStatus pRemotingStatus, string pMessage);

        void serverAddConnectionWithTP(TcpClient pClient);
    }
}

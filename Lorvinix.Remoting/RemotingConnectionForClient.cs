using System;
using System.Net;
using System.Net.Sockets;
using Lorvinix.ShareModule;

namespace Lorvinix.Remoting
{
    /// <summary>
    /// The standby's side of a link: connects from the local port to the master's end point.
    /// </summary>
    public class RemotingConnectionForClient : RemotingConnection
    {
        public RemotingConnectionForClient(IRemotingHandler pManager, IPEndPoint pRemoteEndPoint, int pLocalPort)
            : base(pManager, pRemoteEndPoint, pLocalPort)
        {
        }

        /// <summary>
        /// Connects and starts reading; a refused or failed connect is a fail result.
        /// </summary>
        public SuccessFailResult connectServer()
        {
            try
            {
                _tcpClient = new TcpClient();
                if (_localPort > 0)
                {
                    _tcpClient.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, true);
                    _tcpClient.Client.Bind(new IPEndPoint(IPAddress.Any, _localPort));
                }
                _tcpClient.Connect(_remoteEndPoint);
                beginRead();
                return SuccessFailResult.mSuccessResult;
            }
            catch (Exception ex)
            {
                if (_tcpClient != null) { _tcpClient.Close(); }
                _tcpClient = null;
                return SuccessFailResult.createFailResultAutoConcat("Connect to " + _remoteEndPoint + " failed", ex);
            }
        }
    }
}

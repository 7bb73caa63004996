using System;
using System.Net.Sockets;
using System.Net;
using System.Threading;

using Lorvinix.Contracts.Share;
using Lorvinix.Remoting.Properties;

namespace Lorvinix.Remoting
{
   public class RemotingServer:IDisposable
    {

        private volatile bool _threadExit;

        /// <summary>
        /// is listening or not
        /// </summary>
        private TcpListener _tcpListener;
        /// <summary>
        /// the working thread
        /// </summary>
        private Thread _thread;
        private int _listenerPort = 2008;
        private IRemotingHandler _parent;

        /// <summary>
        /// initial the redundancy server handle at local port to service
        /// </summary>
        /// <param name="pParent"></param>
        /// <param name="pListenerPort"></param>
        public RemotingServer(IRemotingHandler pParent, int pListenerPort)
        {
            _listenerPort = pListenerPort;
            _parent = pParent;
        }
        /// <summary>
        /// start listener thread
        /// </summary>
        public void start()
        {
            _thread = new Thread(startListering);
            _thread.Start();
        }

        /// <summary>
        /// start listener thread to accept connection
        /// </summary>
        private void startListering()
        {
            try
            {
                _tcpListener = new TcpListener(IPAddress.Any, _listenerPort);
                _tcpListener.Start();
                while (!_threadExit)
                {
                    if (!_tcpListener.Pending()) { System.Threading.Thread.Sleep(50);}
                    else
                    {
                        try
                        {
                            TcpClient tmpClient = _tcpListener.AcceptTcpClient();
                            _parent.serverAddConnectionWithTP(tmpClient);
                        }
                        catch (Exception acceptEx)
                        {
                            IRemotingHandler tmpParent = _parent;
                            if (tmpParent != null)
                            {
                                tmpParent.raiseEventRemotingMessage(EMRemotingStatus.error, "accept connection failed:" + acceptEx.Message);
                            }
                        }
                    }
                }
                _tcpListener.Stop();
            }
            catch (Exception ex)
            {
                if (_parent != null)
                {
                    _parent.raiseEventRemotingMessage(EMRemotingStatus.error, "start server failed:" + ex.Message);
                }
            }
        }

        /// <summary>
        /// the listener is created or not
        /// </summary>
        public bool isActived
        {
            get {
                if (_tcpListener != null)
                {
                    return true;
                }
                return false;
            }
        }


        #region IDisposable 成员
        private bool _disposed=false;

        /// <summary>
        /// to susupport the the using case template
        /// </summary>
        /// <param name="pIsDisposing"></param>
        protected virtual void Dispose(bool pIsDisposing)
        {
            if (!_disposed)
            {
                if (pIsDisposing)
                {
                    _threadExit = true;
                    if (_thread != null) { _thread.Join(3000); }
                    if (_tcpListener != null) { _tcpListener.Stop(); }

                }

                _tcpListener = null;
                _parent = null;
                _thread = null;
            }
            _disposed = true;
        }

        /// <summary>
        /// when recycle the resouce,this will be to be called to dispose managed resource
        /// </summary>
        public void Dispose()
        {
            // Do not change this code. Put cleanup 
            //such as close idbconnection operation in the overided method
            Dispose(true);
            //suppress the finalizer of the OBJECT
            GC.SuppressFinalize(this);
        }
        #endregion

    }
}

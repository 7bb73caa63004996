/*
 * Keeps one node of a two-node master/slave pair in touch with its peer over TCP and tracks which
 * role this node holds. start first tries one client connection to the remote endpoint: success
 * makes this node the slave and failure makes it the master, and in both cases a listening
 * RemotingServer is then started and a cleanup thread begins pruning dead server-side connections.
 * As master, incoming TcpClients are wrapped and kept in a list; as slave, a single outgoing
 * connection is kept. sendInternal routes outgoing packets by the mMaster flag, and every
 * connection's received packets pass through receive, which handles role-switch packets itself and
 * raises command or data events. Losing the master starts a 3-second retry timer that promotes
 * this node to master after 10 failed attempts.
 */
using System;
using System.Collections.Generic;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using Lorvinix.ShareModule;
using Lorvinix.Contracts.Share;

namespace Lorvinix.Remoting
{
    /// <summary>
    /// Its explicit IRemotingHandler members only forward to the internal methods of the same name.
    /// </summary>
    public class RedundancyHandler : IDisposable, IRemotingHandler
    {
        #region 成员变量

        /// <summary>
        /// Port handed to the RemotingServer built in startServer.
        /// </summary>
        int _listeningPort;

        /// <summary>
        /// Peer endpoint used by startClient and by every retry attempt made by the timer.
        /// </summary>
        IPEndPoint _remoteEndPoint;

        /// <summary>
        /// Local port handed to each RemotingConnectionForClient that is created for an outgoing
        /// attempt.
        /// </summary>
        int _localPort;



        #region 内部成员变量

        /// <summary>
        /// Connections accepted while listening. Entries flagged mRemoveMe stay in the list until
        /// clearThread or removeServerConnectionsWithTP takes them out, so readers must skip
        /// flagged entries.
        /// </summary>
        internal List<RemotingConnection> mServerConnectionList { get; set; }

        /// <summary>
        /// Guards mServerConnectionList. Like the other two mutexes it is only created in start, so
        /// any member that waits on it needs start to have run first.
        /// </summary>
        Mutex _MutexServerConnectionList;

      
        /// <summary>
        /// Guards creation, disposal and reads of mRemotingServer.
        /// </summary>
        Mutex _mutexServer;

        /// <summary>
        /// Guards mClientConnection; removeClientConnectionNoTP relies on the caller already
        /// holding it.
        /// </summary>
        Mutex _MutexClient;

        /// <summary>
        /// The one outgoing connection to the master; null while this node is master and after the
        /// connection is lost or replaced.
        /// </summary>
        internal RemotingConnectionForClient mClientConnection;

        #endregion

        #endregion

        #region 事件

        /// <summary>
        /// Raised after a server-side connection is added and when slaveLost flags one as closed.
        /// </summary>
        public event EventHandler eSlaveConnectionChanged;

        /// <summary>
        /// Raised by masterLost after the client connection is dropped and before the retry timer
        /// starts, even if the client lock timed out.
        /// </summary>
        public event EventHandler eMasterLost;

        /// <summary>
        /// Raised by clientAddConnectionWithTP after the client lock is released.
        /// </summary>
        public event EventHandler eMasterConnected;

        #endregion

        /// <summary>
        /// 构造函数
        /// </summary>
        /// <param name="pListingPort"></param>
        /// <param name="pRemoteEndPoint"></param>
        /// <param name="pLocalPort"></param>
        public RedundancyHandler(int pListingPort, IPEndPoint pRemoteEndPoint, int pLocalPort)
        {
            this._listeningPort = pListingPort;
            this._remoteEndPoint = pRemoteEndPoint;
            this._localPort = pLocalPort;
            // Only the list is created here; the mutexes, the cleanup thread and the server all
            // come from start.
            mServerConnectionList = new List<RemotingConnection>();
        }

        #region 外部函数


        #region 属性

        /// <summary>
        /// Assigned by startServer, disposed and set to null by removeServerWithTP.
        /// </summary>
        internal RemotingServer mRemotingServer { get; set; }

        /// <summary>
        /// 标记是否为Master
        /// </summary>
        public volatile bool mMaster;

        /// <summary>
        /// Reads the volatile flag with no lock, so it can change right after being read.
        /// </summary>
        public bool isMaster
        {
            get
            {
                return mMaster;
            }
        }

        public bool isActived
        {

            get {
                // False covers two cases: the server is missing or inactive, or the lock could not
                // be taken within 3 seconds.
                if (_mutexServer.WaitOne(3000, false))
                {
                    try
                    {
                        if (mRemotingServer != null && mRemotingServer.isActived)
                            return true;
                    }
                    finally { _mutexServer.ReleaseMutex(); }
                }
                return false;
            }

        }

        /// <summary>
        /// 判断和对方是否已经沟通。
        /// </summary>
        public bool mAssociateActive
        {
            get
            {
                // As master the answer is any list entry at all, including ones flagged mRemoveMe
                // that clearThread has not yet pruned; as slave it is whether the single client
                // connection reports itself active.
                if (mMaster)
                {
                    if (_MutexServerConnectionList.WaitOne(3000, false))
                    {
                        try
                        {
                            if (mServerConnectionList.Count > 0)       
                                return true;

                        }
                        finally { _MutexServerConnectionList.ReleaseMutex(); }
                    }
                }
                else
                {
                    if (_MutexClient.WaitOne(3000, false))
                    {
                        try
                        {
                            if (mClientConnection != null && mClientConnection.isActived)
                                return true;
                        }
                        finally { _MutexClient.ReleaseMutex(); }
                    }
                }

                // Also reached when the relevant lock times out, so false does not prove the peer
                // is gone.
                return false;

            }
        }



        #endregion

        #region 通迅事件

        /// <summary>
        /// 消息发生改变超时事件
        /// </summary>
        public event RemotingMessageDelegate eStatusChanged;

        /// <summary>
        /// 接收数据事件
        /// </summary>
        public event ReceivePacketDelegate eReceiveData;

        /// <summary>
        /// 接收命令事件
        /// </summary>
        public event ReceivePacketDelegate eReceiveCommand;

        #endregion

        #region 内部函数，不要调用

        /// <summary>
        /// Handlers run on the calling thread, which may be holding one of the mutexes (startServer
        /// raises this inside the server lock).
        /// </summary>
        internal void raiseEventRemotingMessage(EMRemotingStatus pRemotingStatus, string pMessage)
        {
            if (eStatusChanged != null)
            {
                eStatusChanged(pRemotingStatus, pMessage);
            }
        }

        void IRemotingHandler.raiseEventRemotingMessage(EMRemotingStatus pRemotingStatus, string pMessage)
        {
            raiseEventRemotingMessage(pRemotingStatus, pMessage);
        }

        /// <summary>
        /// Passing this into RemotingServer gives the server a handler whose IRemotingHandler
        /// members include this method.
        /// </summary>
        void IRemotingHandler.serverAddConnectionWithTP(TcpClient pClient)
        {
            serverAddConnectionWithTP(pClient);
        }

        #endregion

        #region 启动函数


        internal SuccessFailResult startServer()
        {
            // Existing server-side connections are dropped first; if that lock times out the
            // failure is returned and no server is started.
            SuccessFailResult l_return = removeServerConnectionsWithTP();
            if (l_return.mResult == EMSuccessFail.resultFail) return l_return;

            if (_mutexServer.WaitOne(3000))
            {
                try
                {
                    raiseEventRemotingMessage(EMRemotingStatus.changing, "正在启动主机端");

                    // A new RemotingServer is built on every call and assigned over whatever
                    // mRemotingServer held.
                    this.mRemotingServer = new RemotingServer(this,this._listeningPort);
                    this.mRemotingServer.start();

                    return SuccessFailResult.mSuccessResult;
                }
                finally { _mutexServer.ReleaseMutex(); }
            }
            else {
                return SuccessFailResult.createFailResult("Server Lock is Timeout");
            }

        }

        /// <summary>
        /// Succeeds whether or not a server existed; fails only when the lock times out.
        /// </summary>
        SuccessFailResult removeServerWithTP()
        {
          
            if (_mutexServer.WaitOne(3000, false))
            {
                try
                {

                    if (mRemotingServer != null)
                    {
                        raiseEventRemotingMessage(EMRemotingStatus.changing, "正在关闭主机端");
                        mRemotingServer.Dispose();
                        mRemotingServer = null;
                    }
                    return SuccessFailResult.mSuccessResult;
                }
                finally { _mutexServer.ReleaseMutex(); }
            }
            else
            {
                return SuccessFailResult.createFailResult("Server Lock is Timeout");
            }
        }

        /// <summary>
        /// Two-phase teardown under one lock hold: first every connection is flagged so send and
        /// getClients skip it, then after a 50 ms pause each is unsubscribed, disposed and removed.
        /// The lock stays held through the pause.
        /// </summary>
        SuccessFailResult removeServerConnectionsWithTP()
        {

            if (_MutexServerConnectionList.WaitOne(3000, false))
            {
                try
                {
                    if (mServerConnectionList.Count > 0)
                    {
                        foreach (RemotingConnection l_connection in mServerConnectionList)
                        {
                            l_connection.mRemoveMe = true;
                        }

                        Thread.Sleep(50);

                        // Iterates a copy because Remove changes the list, and enumerating the
                        // list itself while removing would throw InvalidOperationException.
                        foreach (RemotingConnection l_connection in mServerConnectionList.ToArray())
                        {
                            // Unsubscribing before Dispose means that if disposal raises
                            // eConnectionClosed, slaveLost is not invoked for a connection that is
                            // already being removed.
                            l_connection.eConnectionClosed -= slaveLost;
                            l_connection.eReceiveData -= mConnection_eReceiveData;
                            l_connection.Dispose();

                            mServerConnectionList.Remove(l_connection);
                        }

                        mServerConnectionList.Clear();
                    }
                    return SuccessFailResult.mSuccessResult;
                }
                finally { _MutexServerConnectionList.ReleaseMutex(); }
            }
            else {
                return SuccessFailResult.createFailResult("Connection list lock is timeout");
            }
        }

        #endregion

        #endregion


        #region 获取服务信息

        /// <summary>
        /// 获取连接的客户端
        /// </summary>
        public List<RemotingConnection> getClients()
        {
            // Returns a fresh list of unflagged connections. A lock timeout yields an empty list,
            // which looks the same as having no clients.
            List<RemotingConnection> l_return = new List<RemotingConnection>();

            if (_MutexServerConnectionList.WaitOne(3000, false))
            {
                try
                {
                    foreach (RemotingConnection itemconn in mServerConnectionList)
                    {
                        if (itemconn.mRemoveMe == false)
                        {
                            l_return.Add(itemconn);
                        }
                    }
                }
                finally { this._MutexServerConnectionList.ReleaseMutex(); }
            }//endif

            return l_return;
        }

        #endregion

        #region 开关机启动


        /// <summary>
        /// Runs on its own thread from start until dispose sets _clearThreadExit. It waits only 50
        /// ms for the lock so it never stalls long, then walks the list backwards so RemoveAt does
        /// not shift entries not yet visited: with 3 entries where indexes 2 and 1 are dead, index
        /// 2 is removed, then 1, and index 0 keeps its place.
        /// </summary>
        protected void clearThread()
        {
            try
            {
                while (_clearThreadExit == false)
                {
                    // The null check covers dispose having cleared the field.
                    if (_MutexServerConnectionList != null && _MutexServerConnectionList.WaitOne(50, false))
                    {
                        try
                        {
                            for (int i = mServerConnectionList.Count - 1; i >= 0; i--)
                            {
                                if (mServerConnectionList[i].mRemoveMe == true ||
mServerConnectionList[i].isActived == false)
                                {
                                    mServerConnectionList[i].Dispose();
                                    mServerConnectionList.RemoveAt(i);
                                }
                            }
                        }
                        finally { _MutexServerConnectionList.ReleaseMutex(); }
                    }

                    Thread.Sleep(500); //为了不阻塞其他线程，必须让出线程时间片
                }//end while
            }
            catch (Exception ex)
            {
                // Any exception ends the loop, so pruning stops for the rest of the handler's
                // life.
                raiseEventRemotingMessage(EMRemotingStatus.error, "Remoting clear failed:" + ex.Message);
            }
        }

        /// <summary>
        /// 启动Client
        /// </summary>
        internal SuccessFailResult startClient()
        {
            try
            {
                raiseEventRemotingMessage(EMRemotingStatus.searching, "正在搜寻主机");
                RemotingConnectionForClient l_connection = new RemotingConnectionForClient(this, this._remoteEndPoint, this._localPort);
                SuccessFailResult l_return = l_connection.connectServer();
                if (l_return.mResult == EMSuccessFail.resultSuccess)
                {
                    clientAddConnectionWithTP(l_connection);
                    // Done after the connection is stored, so eMasterConnected is raised before
                    // eMasterSlaveChanged.
                    setMasterInner(false);

                    raiseEventRemotingMessage(EMRemotingStatus.isSlaver, "搜寻到主机，客户端服务启动完成..");
                }
                else
                {
                    setMasterInner(true);
                    l_connection.Dispose();
                    l_connection = null;
                }


                return l_return;
            }
            catch (Exception ex)
            {
                return SuccessFailResult.createFailResult(ex);
            }
            
        }

        /// <summary>
        /// Creates the three mutexes, so calling start again replaces them. The client attempt
        /// comes first and its failure is only reported as a status; the server is started in
        /// either role. Only a server failure is returned, and in that case the cleanup thread is
        /// not started.
        /// </summary>
        public SuccessFailResult start()
        {
            _MutexServerConnectionList = new Mutex();
            _mutexServer = new Mutex();
            _MutexClient = new Mutex();

            if (startClient().mResult != EMSuccessFail.resultSuccess)
            {
                raiseEventRemotingMessage(EMRemotingStatus.changing, "没有搜寻到其他主机，本机启动为主机...");
            }

            SuccessFailResult l_results = startServer();
            if (l_results.mResult != EMSuccessFail.resultSuccess)
            {
                raiseEventRemotingMessage(EMRemotingStatus.error, "服务端启动失败:" + l_results.mInfo);
                return l_results;
            }

            // Created without IsBackground, so it is a foreground thread and keeps the process
            // alive until _clearThreadExit is set.
            _clearThread = new Thread(clearThread);
            _clearThread.Start();

            return SuccessFailResult.mSuccessResult;
        }
        #endregion

        #region 释放资源

        /// <summary>
        /// Managed cleanup runs only when pIsDisposing is true: stop flags, retry timer, cleanup
        /// thread, then client, server-side connections and server, each mutex disposed after its
        /// own cleanup. Event and field clearing runs on both paths, and _disposed makes later
        /// calls do nothing.
        /// </summary>
        protected virtual void dispose(bool pIsDisposing)
        {
            if (_disposed == false)
            {
                if (pIsDisposing)
                {
                    // Within the shown code this is the only place mPause is set.
                    mPause = true;
                    this._clearThreadExit = true;

                    // Stopping the timer first means no further retry attempts are scheduled while
                    // the client side is torn down.
                    endSlaveRetryConnectServer();
                    #region  释放Client

                    if (_clearThread != null)
                    {
                        // The thread checks its exit flag about every 500 ms, so a 3-second wait
                        // normally covers it; after the timeout the thread is left running and the
                        // reference dropped.
                        _clearThread.Join(3000);
                        _clearThread = null;
                    }

                    if (_MutexClient != null)
                    {
                        if (_MutexClient.WaitOne(3000, false))
                        { 
                            try
                            {
                                removeClientConnectionNoTP();
                            }
                            finally { _MutexClient.ReleaseMutex(); }
                        }
                        _MutexClient.Dispose();
                    }

                    #endregion

                    #region 释放空闲sock列表

                    if (_MutexServerConnectionList != null)
                    {     
                            // This call takes the list lock itself, so no outer wait is needed
                            // here.
                            removeServerConnectionsWithTP();
                            _MutexServerConnectionList.Dispose();
                    }

                    #endregion

                    #region 释放Server

                    if (_mutexServer != null)
                    {
                        removeServerWithTP();
                        _mutexServer.Dispose();
                    }


                    #endregion

                }

                #region 释放事件和对象

                // Cleared on the finalizer path too, which touches only these fields and never the
                // connections or mutexes.
                this.eReceiveData = null;
                this.eReceiveCommand = null;
                this.eStatusChanged = null;
                this.eMasterConnected = null;
                this.eMasterLost = null;
                this.eSlaveConnectionChanged = null;
                this.eMasterSlaveChanged = null;


                this._MutexClient = null;
                this._MutexServerConnectionList = null;
                this._mutexServer = null;
                this._tryConnectServerTimer = null;

                #endregion
            }//endif
            this._disposed = true;
        }

        ~RedundancyHandler()
        {
            this.dispose(false);
        }

        public void Dispose()
        {
            this.dispose(true);
            GC.SuppressFinalize(this);
        }
        #endregion

        #region 服务端功能

        /// <summary>
        /// 内置线程
        /// </summary>
        volatile bool _clearThreadExit = false;
        Thread _clearThread = null;

        /// <summary>
        /// Set at the end of dispose whichever path ran, so a second Dispose or the finalizer does
        /// nothing further.
        /// </summary>
        bool _disposed = false;


        /// <summary>
        /// Wraps an accepted TcpClient in a server-side connection, adds it and subscribes to it,
        /// then forces master role. If the lock times out the TcpClient is not wrapped and no event
        /// is raised.
        /// </summary>
        internal void serverAddConnectionWithTP(TcpClient pClient)
        {
            if (_MutexServerConnectionList.WaitOne(3000, false))
            {
                try
                {
                    RemotingConnection l_Connection = new RemotingConnectionForServer(this, pClient);
                    mServerConnectionList.Add(l_Connection);
                    l_Connection.eConnectionClosed += slaveLost;
                    l_Connection.eReceiveData += mConnection_eReceiveData;

                    // Accepting a peer means this node serves as master; passing true also reports
                    // the resetMaster status. This runs while the list lock is held.
                    resetMaster(true);
                }
                finally { _MutexServerConnectionList.ReleaseMutex(); }

                // Raised after the lock is released, so handlers do not run while it is held.
                if (eSlaveConnectionChanged != null)
                {
                    eSlaveConnectionChanged(this, EventArgs.Empty);
                }

            }

        }

        /// <summary>
        /// 重置为主机
        /// </summary>
        /// <param name="resetCommChannnel">真实重置主备通讯</param>
        /// <returns></returns>
        SuccessFailResult resetMaster(bool resetCommChannnel = false)
        {
            // The role is only set when it differs, so eMasterSlaveChanged is not raised again for
            // a node that is already master.
            if (mMaster == false)//不为主机
            {
                setMasterInner(true);//转为主机
            }

            if (resetCommChannnel)
            {
                raiseEventRemotingMessage(EMRemotingStatus.resetMaster, "通迅强制切换到真实通道...");
            }

            return SuccessFailResult.mSuccessResult;
        }

        /// <summary>
        /// 从机断线
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void slaveLost(object sender, EventArgs e)
        {
            // Only flags the connection; clearThread disposes and removes it on its next pass.
            // Connections no longer in the list are ignored.
            RemotingConnection l_conn = (RemotingConnection)sender;

            if (mServerConnectionList.Contains(l_conn))
            {
                l_conn.mRemoveMe = true;

                if (eSlaveConnectionChanged != null)
                {
                    eSlaveConnectionChanged(this, EventArgs.Empty);
                }
            }
        }

        #endregion

        #region 客户端功能


        /// <summary>
        /// 被客户端连接内部调用
        /// </summary>
        /// <returns></returns>
        private SuccessFailResult clientAddConnectionWithTP(RemotingConnectionForClient pConnection)
        {
            // Stops a running retry timer, drops any previous client connection and installs the
            // new one, all under the client lock. A lock timeout returns a fail result and leaves
            // pConnection unstored.
            if (_MutexClient.WaitOne(3000, false))
            {
                try
                {
                    if (isTryConnectioning) {
                        this.endSlaveRetryConnectServer();
                    }

                  
                    removeClientConnectionNoTP();

                    mClientConnection = pConnection;

                    //为了防止associate时有新消息，先监听断开事件再start
                    mClientConnection.eConnectionClosed += masterLost;
                    // The same receive handler serves server-side and client connections.
                    mClientConnection.eReceiveData += mConnection_eReceiveData;
                }
                finally { _MutexClient.ReleaseMutex(); }


                if (this.eMasterConnected != null)
                    eMasterConnected(this, EventArgs.Empty);

                return SuccessFailResult.mSuccessResult;
            }
            else {
                return SuccessFailResult.createFailResult("Client connection lock is timeout");
            }
        }

        /// <summary>
        /// 接收到数据
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void mConnection_eReceiveData(object sender, TEventArg<ETRemotingData> e)
        {
            try
            {
                // Exceptions from receive, including those thrown by user handlers of
                // eReceiveCommand or eReceiveData, are caught here and reported as an error status
                // instead of reaching the connection.
                receive(e.mArg);
            }
            catch (Exception ex)
            {
                raiseEventRemotingMessage(EMRemotingStatus.error, "接收数据异常:" + ex.Message);
            }

        }
        #endregion

        #region 备机线程
        protected void masterLost(object sender, EventArgs e)
        {
            if (_MutexClient.WaitOne(3000, false))
            {
                try
                {
                    // Drops the dead connection so sends see no client and return the do-nothing
                    // result until a retry succeeds.
                    removeClientConnectionNoTP();
                }
                finally { _MutexClient.ReleaseMutex(); }
            }

            if (eMasterLost != null)
            {
                eMasterLost(this, EventArgs.Empty);
            }

            //备机尝试去连接主机
            beginSlaveRetryConnectMaster();
           
        }


        /// <summary>
        /// Callers must already hold _MutexClient. Works on a null connection too, and always ends
        /// with mClientConnection null and a success result.
        /// </summary>
        private SuccessFailResult removeClientConnectionNoTP()
        {
            if (mClientConnection != null)
            {
                mClientConnection.mRemoveMe = true;
                mClientConnection.eConnectionClosed -= masterLost;
                mClientConnection.eReceiveData -= mConnection_eReceiveData;
                mClientConnection.Dispose();
            }

            mClientConnection = null;

            return SuccessFailResult.mSuccessResult;
        }
        #endregion

        #region 备机尝试连接主机线程

        /// <summary>
        /// Replaces any running timer. The due time of 0 runs the first attempt at once on a
        /// thread-pool thread, then every 3000 ms. The attempt counter is not reset here;
        /// endSlaveRetryConnectServer and the tenth-attempt branch reset it.
        /// </summary>
        protected SuccessFailResult beginSlaveRetryConnectMaster()
        {
            if (_tryConnectServerTimer != null)
            {
                _tryConnectServerTimer.Dispose();
            }

            _tryConnectServerTimer = new System.Threading.Timer(tryConnectServerTimerHandler, null, 0, 3000);
            return SuccessFailResult.mSuccessResult;
        }

        /// <summary>
        /// True exactly while a retry timer object exists.
        /// </summary>
        private bool isTryConnectioning
        {
            get { 
                if(_tryConnectServerTimer!=null)
                    return true;

                return false;
            }
        }
        /// <summary>
        /// Attempts made in the current retry run; compared against 10 in
        /// slaveRetryConnectServerSecond.
        /// </summary>
        protected int _slaveRetryConnectServerCounter = 0;
        private System.Threading.Timer _tryConnectServerTimer;

        /// <summary>
        /// Called from setMasterInner(true), from dispose, from the timer handler and before a new
        /// client connection is installed.
        /// </summary>
        protected SuccessFailResult endSlaveRetryConnectServer()
        {
            if (_tryConnectServerTimer != null)
            {
                _tryConnectServerTimer.Dispose();
            }

            _tryConnectServerTimer = null;

            _slaveRetryConnectServerCounter = 0;
            return SuccessFailResult.mSuccessResult;
        }

        private void tryConnectServerTimerHandler(object pState)
        {         
            // A node that has become master in the meantime just stops its timer.
            if (mMaster == false)
            {
                if (slaveRetryConnectServerSecond().mResult == EMEndContinue.resultEnd)
                {
                    this.endSlaveRetryConnectServer();
                }
            }
            else
            {
                //如果变成主机，也关闭timer
                this.endSlaveRetryConnectServer();
            }
        }

        /// <summary>
        /// Ticks 1 to 10 each make one attempt; with ticks at 0, 3, ... 27 seconds, the eleventh
        /// tick at 30 seconds promotes the node to master and ends the timer. A successful attempt
        /// ends the run, a failed one lets the timer fire again.
        /// </summary>
        private NextStepResult slaveRetryConnectServerSecond()
        {
            _slaveRetryConnectServerCounter++;
            if (_slaveRetryConnectServerCounter <= 10)
            {
                SuccessFailResult l_rtnResult = slaveRetryConnectServerInternalWithTP();
                if (l_rtnResult.mResult == EMSuccessFail.resultSuccess)
                {                  
                    setMasterInner(false);
                    raiseEventRemotingMessage(EMRemotingStatus.isSlaver, "搜寻到主机，客户端服务启动完成..");

                    return l_rtnResult.toNextStepEndResult();                        
                }
                return l_rtnResult.toNextStepContinueResult();                 
            }
            else //尝试10次后，变为Master
            {
                setMasterInner(true);
                _slaveRetryConnectServerCounter = 0;

                //变为主机后，也应该结束时间片
                return NextStepResult.createEndResult(EMSuccessFail.resultFail);
            }
            
        }

        private SuccessFailResult slaveRetryConnectServerInternalWithTP()
        {       
            try
            {
                // A fresh connection object is used for every attempt; unsuccessful ones are
                // disposed.
                RemotingConnectionForClient l_connection = new RemotingConnectionForClient(this, this._remoteEndPoint, this._localPort);
                SuccessFailResult l_return = l_connection.connectServer();

                if (l_return.mResult == EMSuccessFail.resultSuccess)
                {
                    // The timer is set to null when the run is ended elsewhere, for example on
                    // becoming master, so a late success is then discarded and reported as
                    // do-nothing.
                    if (this._tryConnectServerTimer != null)//如果不为null,说明该操作有效
                    {
                        clientAddConnectionWithTP(l_connection);
                    }
                    else {

                        //说明用户已经手工切换为主机了
                        l_connection.Dispose();
                        return SuccessFailResult.mDoNothingResult;
                    }
                }
                else {
                    l_connection.Dispose();
                }

                return l_return;
           }
            catch (Exception ex)
            {
                return SuccessFailResult.createFailResult(ex);
            }
        }

        #endregion


        #region 发送函数

        //命令发送

        internal SuccessFailResult sendCommadCore(Guid pHostGID, string pClass, string pObjectName, int pCommandType, string pCmdKey, string pCmdParameter, string pAdditionalData)
        {
            // Builds a command packet. Guid.Empty in pHostGID sends to every server-side
            // connection; any other value limits master-side delivery to connections whose mGID
            // matches, while a slave sends to its single connection either way.
            ETRemotingData l_cmdData = new ETRemotingData();
            l_cmdData.mTransType = EMRemotingPacketType.command;
            l_cmdData.mHostGID = pHostGID;
            l_cmdData.mClass = pClass;
            l_cmdData.mCommandOrDataType = pCommandType;
            l_cmdData.mObjectName = pObjectName;
            l_cmdData.mKey = pCmdKey;
            l_cmdData.setValue(pCmdParameter);
            l_cmdData.mAdditionalData = pAdditionalData;

            return this.sendInternal(l_cmdData);
        }


        /// <summary>
        /// 外置发送
        /// </summary>
        /// <param name="pClass">类类型</param>
        /// <param name="pObjectName">数据对象名</param>
        /// <param name="pCommandType">命令模式，用户自定义</param>
        /// <param name="pCmdKey">标签</param>
        /// <param name="pCmdParameter">命令参数</param>
        /// <param name="pAdditionalData">附带数据</param>
        public SuccessFailResult sendCommad(string pClass, string pObjectName, int pCommandType, string pCmdKey, string pCmdParameter, string pAdditionalData)
        {
            // The public entry always passes Guid.Empty, so commands from outside go to every
            // connection.
            return sendCommadCore(Guid.Empty, pClass, pObjectName, pCommandType, pCmdKey, pCmdParameter, pAdditionalData);
        }


        //数据发送

        internal SuccessFailResult sendDataCore(Guid pHostGID, string pClass, string pObjectName, int pDataType, string pKey, byte[] pValue, string pAdditionalData)
        {

            ETRemotingData l_cmdData = new ETRemotingData();
            l_cmdData.mTransType = EMRemotingPacketType.data;
            l_cmdData.mHostGID = pHostGID;
            l_cmdData.mCommandOrDataType = pDataType;
            l_cmdData.mClass = pClass;
            l_cmdData.mObjectName = pObjectName;
            l_cmdData.mKey = pKey;
            // Data packets carry raw bytes in mValue, whereas command packets pass their text
            // through setValue.
            l_cmdData.mValue = pValue;
            l_cmdData.mAdditionalData = pAdditionalData;

            return this.sendInternal(l_cmdData);
        }
        /// <summary>
        /// 外置发送
        /// </summary>
        /// <param name="pClass">类类型</param>
        /// <param name="pObjectName">对象名</param>
        /// <param name="pDataType">数据类型，用户自定义</param>
        /// <param name="pKey">标签</param>
        /// <param name="pValue">数据</param>
        /// <param name="pAdditionalData">附带数据</param>
        public SuccessFailResult sendData(string pClass, string pObjectName, int pDataType, string pKey, byte[] pValue, string pAdditionalData)
        {
            return sendDataCore(Guid.Empty, pClass, pObjectName, pDataType, pKey, pValue, pAdditionalData);

        }


        //核心发送一
        protected SuccessFailResult sendInternal(ETRemotingData pData)
        {
            // The role is read once per send, so a send racing a role switch may use either path.
            if(mMaster)
            {
                return sendInternalUseServerConnectionList(pData);
            }//netsted
            else
            {
                return sendInternalUseClientConnection(pData);
            }//endnested

        }


        //核心发送二
        internal SuccessFailResult sendInternalUseServerConnectionList(ETRemotingData pData)
        {
            // Sends in list order and stops at the first failed send: with three connections where
            // the second fails, the third gets nothing and the failure is returned. An empty list
            // gives the do-nothing result, and exceptions become fail results.
            if (_MutexServerConnectionList.WaitOne(3000, false))
            {
                try
                {
                    if (mServerConnectionList == null || mServerConnectionList.Count <= 0)
                    {
                        return SuccessFailResult.mDoNothingResult;
                    }

                    foreach (RemotingConnection l_item in mServerConnectionList)
                    {
                        if (l_item.mRemoveMe != true)
                        {
                            //主机对应机组数据发送要和机组Guid匹配
                            if (pData.mHostGID == Guid.Empty || pData.mHostGID == l_item.mGID)
                            {
                                SuccessFailResult l_rtnResult = l_item.send(pData);
                                if (l_rtnResult.mResult == EMSuccessFail.resultFail)
                                {
                                    return l_rtnResult;
                                }//endif
                            }

                        }//endif
                    }//end foreach


                    return SuccessFailResult.mSuccessResult;
                }
                catch (Exception ex)
                {
                    return SuccessFailResult.createFailResult(ex);
                }
                finally { _MutexServerConnectionList.ReleaseMutex(); }
            }
            else {
                return SuccessFailResult.createFailResult("ServerConnectionList lock is timeout");
            }
        }


        //核心发送三
        protected SuccessFailResult sendInternalUseClientConnection(ETRemotingData pData)
        {
            if (_MutexClient.WaitOne(3000, false))
            {
                try
                {
                    // A missing or flagged connection gives the do-nothing result rather than a
                    // failure.
                    if (mClientConnection == null
                        || mClientConnection.mRemoveMe == true)
                    {
                        return SuccessFailResult.mDoNothingResult;
                    }

                    return mClientConnection.send(pData);
                }
                finally { _MutexClient.ReleaseMutex(); }
            }
            else {
                return SuccessFailResult.createFailResult("Client connection lock is timeout");
            }
        }


        #endregion

        #region 接收函数


        internal void receive(ETRemotingData pData)
        {
            #region 处理命令

            // Heartbeats end here and never reach user events.
            if (pData.mTransType == EMRemotingPacketType.heartbeat) return;

            // Role-switch packets are handled here and also never reach user events.
            if (pData.mTransType == EMRemotingPacketType.changeToMaster)//设为主机
            {
                slaveToMasterFromRemoting();
                return;
            }//endif

            if (pData.mTransType == EMRemotingPacketType.changeToSlaver)//设为备机
            {
                masterToSlaveFromRemoting();
                return;
            }


            #endregion


            //命令
            if (pData.mTransType == EMRemotingPacketType.command)
            {
                // A command or data packet with no subscriber is dropped without notice, as is any
                // packet of another type.
                if (this.eReceiveCommand != null)
                {
                    this.eReceiveCommand(pData);
                    return;
                }
            }//endif

            //数据
            if (pData.mTransType == EMRemotingPacketType.data)
            {
                if (this.eReceiveData != null)
                {
                    this.eReceiveData(pData);
                    return;
                }
            }//endif


        }

        #endregion

        #region 主备切换

        /// <summary>
        /// 标记是否暂停和服务端通迅连接
        /// </summary>
        public bool mPause = false;

        /// <summary>
        /// sendInnerCommandChangeToSlave is evaluated as an argument, so the changeToSlaver packet
        /// is sent to the peer before FuncThenFunc is entered; the local switch is passed in as a
        /// delegate.
        /// </summary>
        public SuccessFailResult slaveToMaster()
        {
            //先发送一个命令，通知对方改为备机
            return SuccessFailResult.FuncThenFunc(sendInnerCommandChangeToSlave(), slaveToMasterInnerWithTP);
        }

        /// <summary>
        /// 备机接收远处命令到主机
        /// </summary>
        public SuccessFailResult slaveToMasterFromRemoting()
        {
            return slaveToMasterInnerWithTP();
        }

        /// <summary>
        /// Drops the client connection under the client lock, then sets master role outside it;
        /// setMasterInner(true) also stops any retry timer.
        /// </summary>
        protected SuccessFailResult slaveToMasterInnerWithTP()
        {
            if (_MutexClient.WaitOne(3000, false))
            {
                try
                {
                    SuccessFailResult l_return = removeClientConnectionNoTP();
                    if (l_return.mResult == EMSuccessFail.resultFail) { return l_return;  }
                }
                finally { _MutexClient.ReleaseMutex(); }

                setMasterInner(true);

                return SuccessFailResult.mSuccessResult;
            }
            else
            {
                return SuccessFailResult.createFailResult("Client connection lock is timeout");
            }
        }

        /// <summary>
        /// 主机到从机切换
        /// </summary>
        public SuccessFailResult masterToSlave()
        {
            //先发送一个命令，通知对方改为主机，再进行到从机切换过程
            return SuccessFailResult.FuncThenFunc(sendInnerCommandChangeToMaster(), masterToSlaveInner);
        }

        /// <summary>
        /// 备机设为主机时，因为远端的命令到达，调用本机
        /// </summary>
        /// <returns></returns>
        public SuccessFailResult masterToSlaveFromRemoting()
        {
            return masterToSlaveInner();
        }

        /// <summary>
        /// Order: mark slave, start the retry timer, then drop all server-side connections. The
        /// RemotingServer itself keeps listening, and success is returned whatever the removal
        /// result was.
        /// </summary>
        protected SuccessFailResult masterToSlaveInner()
        {
            #region 保证服务端关闭                
            //先暂停客户端，并设备机链接
            setMasterInner(false);
            beginSlaveRetryConnectMaster();

            //关闭服务端,并且清楚可用链接列表
            removeServerConnectionsWithTP();
            #endregion

            return SuccessFailResult.mSuccessResult;
        }

        /// <summary>
        /// 发送命令到客户端
        /// </summary>
        /// <returns></returns>
        protected SuccessFailResult sendInnerCommandChangeToMaster()
        {
            // Sent with Guid.Empty so, from a master, every connected peer receives it; receive on
            // the peer then calls slaveToMasterFromRemoting.
            ETRemotingData l_cmdData = new ETRemotingData();
            l_cmdData.mTransType = EMRemotingPacketType.changeToMaster;
            l_cmdData.mHostGID = Guid.Empty;
            l_cmdData.mClass = "";
            l_cmdData.mCommandOrDataType = 0;
            l_cmdData.mObjectName = String.Empty;
            l_cmdData.mKey = "";
            l_cmdData.setValue((String)null);
            l_cmdData.mAdditionalData = String.Empty;


            return sendInternal(l_cmdData);
        }

        /// <summary>
        /// 发送命令到服务端
        /// </summary>
        /// <returns></returns>
        protected SuccessFailResult sendInnerCommandChangeToSlave()
        {

            // On the peer, receive turns this packet into masterToSlaveFromRemoting.
            ETRemotingData l_cmdData = new ETRemotingData();
            l_cmdData.mTransType = EMRemotingPacketType.changeToSlaver;
            l_cmdData.mHostGID = Guid.Empty;
            l_cmdData.mClass = "";
            l_cmdData.mCommandOrDataType = 0;
            l_cmdData.mObjectName = String.Empty;
            l_cmdData.mKey = "";
            l_cmdData.setValue((String)null);
            l_cmdData.mAdditionalData = String.Empty;


            return sendInternal(l_cmdData);
        }
        #endregion


        #region 机组切换事件

        /// <summary>
        /// Raised by setMasterInner on every call that does not suppress it, including calls that
        /// leave the role unchanged.
        /// </summary>
        public event EventHandler eMasterSlaveChanged;

        /// <param name="pisMaster"></param>
        /// <param name="pNotRaiseEvent"></param>
        /// <returns></returns>
        private SuccessFailResult setMasterInner(bool pisMaster,bool pNotRaiseEvent = false)
        {
            // Setting master also ends the retry timer and resets its counter, so a pending retry
            // cannot turn this node back into a slave.
            mMaster = pisMaster;
            if (mMaster)
            {
                endSlaveRetryConnectServer();
            }

            if (eMasterSlaveChanged != null && pNotRaiseEvent == false)
            {
                eMasterSlaveChanged(this, EventArgs.Empty);
            }

            return SuccessFailResult.mSuccessResult;
        }
        #endregion

    }
}

/*
 * Runs one peer of a self-organising link that acts either as a client of a remote host or, when
 * no host answers, as that host itself. run() creates the two mutexes, tries runAsClient, falls
 * back to runAsServer, and then starts clearThread to sweep out dead connections. _MutexClient
 * guards the connection list and _mutexServer guards mRemotingServer; every guarded step waits up
 * to three seconds and quietly skips its work on timeout. Outgoing commands and data are wrapped
 * in RemotingData and sent on each connection. Incoming packets come back through
 * connectionReceiveData into receive, which raises the subscriber events or promotes this peer to
 * host.
 */
namespace Lorvinix.Remoting
{
	#region 引用名称空间
	using System;
	using System.Collections.Generic;
	using System.Net;
	using System.Net.Sockets;
	using System.Threading;
	#endregion
	
	/// <summary>
	/// Creates nothing until run() is called; the send methods, status properties and getClients
	/// dereference the mutexes, so they need run() to have been called first.
	/// </summary>
	public class LorvinixRemoting : IDisposable, IRemotingHandler
	{
		#region 变量定义
		
		/// <summary>
		/// Port that RemotingServer listens on when this peer becomes host.
		/// </summary>
		private int _listeningPort;
		/// <summary>
		/// Host address that runAsClient tries to connect to.
		/// </summary>
		private IPEndPoint _remoteEndPoint;
		// 管理临界资源 
		private Mutex _MutexClient;
		// 管理临界资源 
		private Mutex _mutexServer;
		/// <summary>
		/// Raised only while mIsServer is true, when a connection is added or closes.
		/// </summary>
		private EventHandler evenClientChanged;
		//事件处理器 
		private RemotingMessageDelegate eventRemotingMessage;
		// 客户端向服务端发送控制命令 
		private ReceiveCommandDelegate eventReceiveCommand;
		// 客户端向服务端发送数据 
		private ReceiveDataDelegate eventReceiveData;
		
		public bool mPause = false;
		/// <summary>
		/// Sweeper thread started at the end of run() and joined in dispose.
		/// </summary>
		private Thread _clearThread;

		/// <summary>
		/// Set to true by runAsServer and to false by runAsClient; it gates eClientChanged, and
		/// connectionClosed reads it to decide whether to take over as host.
		/// </summary>
		public bool mIsServer = false;

		#endregion

		/// <summary>
		/// Only stores the settings and creates the empty list; the mutexes are created later in
		/// run().
		/// </summary>
		public LorvinixRemoting(int pListingPort, IPEndPoint pRemoteEndPoint, int pLocalPort)
		{
			_listeningPort = pListingPort;
			_remoteEndPoint = pRemoteEndPoint;
			_localPort = pLocalPort;
			mRemotingConnection = new List<RemotingConnection>();
		}

		public event EventHandler eClientChanged {
			add {
                // Lock-free subscribe: read the current delegate, combine the new handler into a
                // copy, and publish it with CompareExchange only if the field still holds what was
                // read. If another thread changed it meanwhile, retry with the newer value so
                // neither change is lost.
                EventHandler handle = this.evenClientChanged;
                EventHandler handle2;
                do
                {
                    handle2 = handle;
                    EventHandler value2 = (EventHandler)Delegate.Combine(handle2, value);
                    handle = Interlocked.CompareExchange<EventHandler>(ref this.evenClientChanged, value2, handle2);
                }
                while (handle != handle2);
			}
			remove { 
			    // Same compare-and-swap retry as add, but with Delegate.Remove; removing a handler
			    // that is not subscribed leaves the list unchanged.
			    EventHandler handle = this.evenClientChanged;
                EventHandler handle2;
                do
                {
                    handle2 = handle;
                    EventHandler value2 = (EventHandler)Delegate.Remove(handle2, value);
                    handle = Interlocked.CompareExchange<EventHandler>(ref this.evenClientChanged, value2, handle2);
                }
                while (handle != handle2);			    
			}
		}

		public event RemotingMessageDelegate eRemotingMessage {
		    add {
                RemotingMessageDelegate handle = this.eventRemotingMessage;
			    RemotingMessageDelegate handle2;
			    do {
				    handle2 = handle;
				    RemotingMessageDelegate value2 = (RemotingMessageDelegate)Delegate.Combine(handle2, value);
				    handle = Interlocked.CompareExchange<RemotingMessageDelegate>(ref this.eventRemotingMessage, value2, handle2);
			    }
			    while (handle != handle2);
		    }
		    remove {
			    RemotingMessageDelegate handle = this.eventRemotingMessage;
			    RemotingMessageDelegate handle2;
                do
                {
                    handle2 = handle;
                    RemotingMessageDelegate value2 = (RemotingMessageDelegate)Delegate.Remove(handle2, value);
                    handle = Interlocked.CompareExchange<RemotingMessageDelegate>(ref this.eventRemotingMessage, value2, handle2);
                }
                while (handle != handle2);		        
    		}
	    }

		public event ReceiveCommandDelegate eReceiveCommand {
			add {
                ReceiveCommandDelegate handle = this.eventReceiveCommand;
                ReceiveCommandDelegate handle2;
                do
                {
                    handle2 = handle;
                    ReceiveCommandDelegate value2 = (ReceiveCommandDelegate)((Delegate)Delegate.Combine(handle2, value));
                    handle = Interlocked.CompareExchange<ReceiveCommandDelegate>(ref this.eventReceiveCommand, value2, handle2);
                }
                while (handle != handle2);
			}
			remove {
                ReceiveCommandDelegate handle = this.eventReceiveCommand;
                ReceiveCommandDelegate handle2;
                do
                {
                    handle2 = handle;
                    ReceiveCommandDelegate value2 = (ReceiveCommandDelegate)((Delegate)Delegate.Remove(handle2, value));
                    handle = Interlocked.CompareExchange<ReceiveCommandDelegate>(ref this.eventReceiveCommand, value2, handle2);
                }
                while (handle != handle2);
			}
		}

		public event ReceiveDataDelegate eReceiveData {
			add {
                ReceiveDataDelegate handle = this.eventReceiveData;
                ReceiveDataDelegate handle2;
                do
                {
                    handle2 = handle;
                    ReceiveDataDelegate value2 = (ReceiveDataDelegate)((Delegate)Delegate.Combine(handle2, value));
                    handle = Interlocked.CompareExchange<ReceiveDataDelegate>(ref this.eventReceiveData, value2, handle2);
                }
                while (handle != handle2);
			}
			remove {
                ReceiveDataDelegate handle = this.eventReceiveData;
                ReceiveDataDelegate handle2;
                do
                {
                    handle2 = handle;
                    ReceiveDataDelegate value2 = (ReceiveDataDelegate)((Delegate)Delegate.Remove(handle2, value));
                    handle = Interlocked.CompareExchange<ReceiveDataDelegate>(ref this.eventReceiveData, value2, handle2);
                }
                while (handle != handle2);
			}
		}
		
		/// <summary>
		/// Shared list guarded by _MutexClient. Entries are only marked with mRemoveMe elsewhere;
		/// in this class only clearThread disposes them and removes them from the list.
		/// </summary>
		internal List<RemotingConnection> mRemotingConnection { get; set; }
		
		internal RemotingServer mRemotingServer { get; set; }
		
		/// <summary>
		/// True when the list holds any connection, including ones already marked for removal, or
		/// when a server exists. If a mutex cannot be taken within three seconds, that half of the
		/// check counts as false.
		/// </summary>
		public bool mIsActived {
			get {
				//等三秒时间，是否允许获得控制权
				bool rlt = !_MutexClient.WaitOne(3000, false);
				if (!rlt) {
					try {
						// 看看是否有客户端连接
						rlt = mRemotingConnection.Count > 0;
						if (rlt) {
							return true;
						}
					} finally {
						//  释放控制权
						_MutexClient.ReleaseMutex();
					}
				}

				//等三秒时间，是否允许获得控制权
				rlt = !_mutexServer.WaitOne(3000, false);
				if (!rlt) {
					try {
						// 看看服务端指针是否存在
						rlt = (mRemotingServer != null);
						if (rlt) {
							return true;
						}
					} finally {
						//  释放控制权
						_mutexServer.ReleaseMutex();
					}
				}

				return false;
			}
		}
		
		/// <summary>
		/// Same as mIsActived but checks only the connection list, ignoring any server.
		/// </summary>
		public bool mAssociateActive {
			get {
				//等三秒时间，是否允许获得控制权
				bool rlt = !_MutexClient.WaitOne(3000, false);
				if (!rlt) {
					try {
						// 看看是否有客户端连接
						rlt = mRemotingConnection.Count > 0;
						if (rlt) {
							return true;
						}
					} finally {
						//  释放控制权
						_MutexClient.ReleaseMutex();
					}
				}
				
				return false;
			}
		}
		
		/// <summary>
		/// Sends the command on every connection in the list with no filtering here; pClient only
		/// travels inside the packet as mTarget. If the mutex times out, nothing is sent.
		/// </summary>
		public void sendCommad(Guid pClient, string pCommand, string pParameter, string pParameter2)
		{
		    RemotingData data = new RemotingData();
			data.mCommandType = EnumRemotingPacketType.command;
			data.mTarget = pClient;
			data.mType = pCommand;
			data.mKey = pParameter;
			data.mValue = pParameter2;

			//等3秒时间，是否允许获得控制权
			bool rlt = !_MutexClient.WaitOne(3000, false);
			if (!rlt) {
				try {
					foreach (RemotingConnection connection in mRemotingConnection) {
						connection.send(data);
					}
				} finally {
					//  释放控制权
					_MutexClient.ReleaseMutex();
				}
			}
        }
		
		/// <summary>
		/// Guid.Empty as target means no specific client.
		/// </summary>
		public void sendCommad(string pCommand, string pParameter, string pParameter2)
		{
			sendCommad(Guid.Empty, pCommand, pParameter, pParameter2);
		}
		
		/// <summary>
		/// Unlike sendCommad, data is filtered per connection.
		/// </summary>
		public void sendData(Guid pClient, string pType, string pKey, string pValue)
		{
		    RemotingData data = new RemotingData();
			data.mCommandType = EnumRemotingPacketType.data;
			data.mTarget = pClient;
			data.mType = pType;
			data.mKey = pKey;
			data.mValue = pValue;
			
			//等 3秒时间是否允许获得控制权
			bool rlt = !_MutexClient.WaitOne(3000, false);
			if (!rlt) {
				try {
					foreach (RemotingConnection connection in mRemotingConnection) {
						// 要去掉的客户端
						rlt = (connection.mRemoveMe || ((data.mTarget != Guid.Empty) && (data.mTarget != connection.mGID)));
						if (!rlt) {
							connection.send(data);
						}
					}
				} finally {
					//  释放控制权
					_MutexClient.ReleaseMutex();
				}
			}
		}
		
		public void sendData(string pType, string pKey, string pValue)
		{
			sendData(Guid.Empty, pType, pKey, pValue);
		}

		#region 向订阅者发送消息

		/// <summary>
		/// The handler is invoked synchronously on the calling thread, which may be a connection or
		/// worker thread and may be holding one of the mutexes.
		/// </summary>
		internal void raiseEventRemotingMessage(EnumRemotingStatus pRemotingStatus, string pMessage)
		{
            if (eventRemotingMessage != null)
                eventRemotingMessage(pRemotingStatus, pMessage);
		}



		void IRemotingHandler.raiseEventRemotingMessage(EnumRemotingStatus pRemotingStatus, string pMessage)
		{
			raiseEventRemotingMessage(pRemotingStatus, pMessage);
		}

		void IRemotingHandler.serverAddConnectionWithTP(TcpClient pClient)
		{
			serverAddConnection(pClient);
		}

		/// <summary>
		/// A packet from a connection, back in this API's form (see RemotingConnection.send(RemotingData)).
		/// </summary>
		private void connectionReceiveData(object sender, Lorvinix.Contracts.Share.TEventArg<ETRemotingData> e)
		{
			// Maps the wire form back to RemotingData: mTransType becomes the packet type and
			// mHostGID becomes mTarget, so receive sees the same fields the send methods filled
			// in.
			RemotingData data = new RemotingData();
			data.mCommandType = e.mArg.mTransType;
			data.mTarget = e.mArg.mHostGID;
			data.mType = e.mArg.mClass;
			data.mKey = e.mArg.mKey;
			data.mValue = e.mArg.getValueString();
			receive(data);
		}

		/// <summary>
		/// Dispatches on packet type: command and data go to their subscriber events, heartbeat is
		/// only consumed, changeToServer promotes this peer to host, and any other type is ignored.
		/// </summary>
		internal void receive(RemotingData pData)
		{
			if (pData.mCommandType == EnumRemotingPacketType.command) {
				//			客户端向服务端发送控制命令
				if (eventReceiveCommand != null)
					eventReceiveCommand(pData.mType, pData.mKey, pData.mValue);
			} else if (pData.mCommandType == EnumRemotingPacketType.data) {
				//			客户端向服务端发送数据
				if (eventReceiveData != null)
					eventReceiveData(pData.mType, pData.mKey, pData.mValue);
			} else if (pData.mCommandType == EnumRemotingPacketType.heartbeat) {
				//			心跳
			} else if (pData.mCommandType == EnumRemotingPacketType.changeToServer) {
				//			变成服务端
				runAsServer(false);
			}
		}
		
		/// <summary>
		/// Marks all current connections for removal first, then builds and starts the server under
		/// _mutexServer. pFirst only chooses which status is reported, beginAsMaster at startup and
		/// changeToMaster on a later promotion. If the mutex times out, no server is started and no
		/// completion message is raised.
		/// </summary>
		internal void runAsServer(bool pFirst)
		{
			removeConnection();
			
			//等三秒时间，是否允许获得控制权
			bool rlt = !_mutexServer.WaitOne(3000, false);
			if (!rlt) {
				try {
					raiseEventRemotingMessage(EnumRemotingStatus.changing, "正在启动主机端");
					mRemotingServer = new RemotingServer(this, _listeningPort);
					mRemotingServer.start(); //如果这时失败了，只能结束了 
			        // start() only starts the listening thread; a failed listen is reported by it as
			        // error and leaves mIsServer set.
			        mIsServer = true;
					if (pFirst) {
						raiseEventRemotingMessage(EnumRemotingStatus.beginAsMaster, "主机端起动完成...");
					} else {
						raiseEventRemotingMessage(EnumRemotingStatus.changeToMaster, "主机端起动完成...");
					}
				} finally {
					//  释放控制权
					_mutexServer.ReleaseMutex();
				}
			}
			
		}
		
		/// <summary>
		/// Disposes and clears the server under _mutexServer; calling it when no server exists does
		/// nothing.
		/// </summary>
		private void removeServer()
		{
			//等三秒时间，是否允许获得控制权
			bool rlt = !_mutexServer.WaitOne(3000, false);
			if (!rlt) {
				try {
					if (mRemotingServer != null) {
						raiseEventRemotingMessage(EnumRemotingStatus.changing, "正在关闭主机端");
						mRemotingServer.Dispose();
						mRemotingServer = null;
					}
				} finally {
					//  释放控制权
					_mutexServer.ReleaseMutex();
				}
			}
		}
		
		/// <summary>
		/// Only sets mRemoveMe on each connection; clearThread does the actual disposal and removal
		/// later. The changing message is raised only when the list is non-empty.
		/// </summary>
		private void removeConnection()
		{
			
			//等3秒时间，是否允许获得控制权
			bool rlt = !_MutexClient.WaitOne(3000, false);
			if (!rlt) {
				try {
					if (mRemotingConnection.Count > 0) {
						raiseEventRemotingMessage(EnumRemotingStatus.changing, "正在关闭客户端");
						foreach (RemotingConnection connection in mRemotingConnection) {
							connection.mRemoveMe = true;
						}
					}
				} finally {
					//  释放控制权
					_MutexClient.ReleaseMutex();
				}
			}
		}
		
		/// <summary>
		/// Used for connections accepted by the server: wraps the TcpClient, adds it to the list
		/// and subscribes the close and receive handlers. eClientChanged fires inside the mutex, so
		/// a handler on this thread can still call getClients, because a Mutex can be re-entered by
		/// its owner.
		/// </summary>
		internal void serverAddConnection(TcpClient pClient)
		{
			//管理临界资源 
			
			//等3秒时间，是否允许获得控制权
			bool rlt = !_MutexClient.WaitOne(3000, false);
			if (!rlt) {
				try {
					//  设置客户端指针
					RemotingConnection connection = new RemotingConnectionForServer(this, pClient);
					mRemotingConnection.Add(connection);
					connection.eConnectionClosed += connectionClosed;
					connection.eReceiveData += connectionReceiveData;
					
					rlt = evenClientChanged != null && mIsServer;
					if (rlt) {
						evenClientChanged(this, EventArgs.Empty);
					}
				} finally {
					//  释放控制权
					_MutexClient.ReleaseMutex();
				}
			}
		}
		
		/// <summary>
		/// The WaitOne result is used directly here, without the negation the other methods use.
		/// runAsClient calls this while already holding _MutexClient, and the wait succeeds at once
		/// because the owning thread can re-enter a Mutex.
		/// </summary>
		internal void clientAddConnection(RemotingConnection pConnection)
		{
			//管理临界资源 
			// 等3秒时间，是否允许获得控制权
			bool rlt = _MutexClient.WaitOne(3000, false);
			if (rlt) {
				try {
					// 设置客户端指针
					mRemotingConnection.Add(pConnection);
					pConnection.eConnectionClosed += connectionClosed;
					pConnection.eReceiveData += connectionReceiveData;
				} finally {
					//  释放控制权
					_MutexClient.ReleaseMutex();
				}
			}
		}
		
		/// <summary>
		/// Marks the closed connection for removal rather than removing it, leaving that to
		/// clearThread. A server reports the change to subscribers. A client starts a separate
		/// thread that takes over as host after half a second, so the closing connection's thread
		/// is not blocked by runAsServer.
		/// </summary>
		protected void connectionClosed(object sender, EventArgs e)
		{
			RemotingConnection connection = (RemotingConnection)sender;
			bool rlt = mRemotingConnection.Contains(connection);
			if (rlt) {
				connection.mRemoveMe = true;
				rlt = (evenClientChanged != null && mIsServer);
				if (rlt) {
					evenClientChanged(this, EventArgs.Empty);
				}
				rlt = !mIsServer;
				if (rlt) {
					// 不是主机端的话，关系断开后，要自动到服务端
					Thread t = new Thread(new ThreadStart(waitTimeoutChangeToServer));
					t.Start();
				}
			}
		}
		
		/// <summary>
		/// Returns a new list of connections not marked for removal, so callers can enumerate it
		/// without holding the mutex; it is empty if the mutex times out.
		/// </summary>
		public List<RemotingConnection> getClients()
		{
			// 管理临界资源
			List<RemotingConnection> clients = new List<RemotingConnection>();
			// 等3秒时间，是否允许获得控制权
			bool rlt = !_MutexClient.WaitOne(3000, false);
			if (!rlt) {
				try {
					foreach (RemotingConnection connection in mRemotingConnection) {
						rlt = !connection.mRemoveMe;
						if (rlt) {
							clients.Add(connection);
						}
					}
				} finally {
					//  释放控制权 
					_MutexClient.ReleaseMutex();
				}
			}
			return clients;
		}
		
		/// <summary>
		/// Runs on its own thread; the 500 ms pause comes before the takeover with changeToMaster.
		/// </summary>
		private void waitTimeoutChangeToServer()
		{
			Thread.Sleep(500);
			runAsServer(false);
		}
		
		/// <summary>
		/// A changeToServer packet with empty fields; the receiving peer handles it in receive by
		/// calling runAsServer(false).
		/// </summary>
		private void sendCommandToClientChangeServer(RemotingConnection pConnection)
		{
			RemotingData data = new RemotingData();
			data.mCommandType = EnumRemotingPacketType.changeToServer;
			data.mTarget = Guid.Empty;
			data.mType = "";
			data.mKey = "";
			data.mValue = "";
			pConnection.send (data);
		}

        #endregion 
		/// <summary>
		/// Hands the host role away: asks only the first live connection to become host, waits two
		/// seconds for it to start listening, then reconnects to _remoteEndPoint as a client. If
		/// that fails, an error status is raised; runAsClient has already closed this peer's
		/// server, so no host is left running here.
		/// </summary>
		public void changeToClient()
		{
			//通知第一个有效的客户端变成服务端
			//等 2秒钟，接收端变成服务端
			bool rlt = !_MutexClient.WaitOne(3000, false);
			if (!rlt) {
				try {
					foreach (RemotingConnection connection in mRemotingConnection) {
						rlt = !connection.mRemoveMe;
						if (rlt) {
							sendCommandToClientChangeServer(connection);
							break;
						}
					}
				} finally {
					// 释放控制权
					_MutexClient.ReleaseMutex();
				}
			}
			Thread.Sleep(2000);
			
			rlt = runAsClient();
			if (!rlt) {
				raiseEventRemotingMessage(EnumRemotingStatus.error, "客户端启动失败,未找到服务端,或者网络中断.");
			}
		}

		private bool _clearThreadExit = false;
		/// <summary>
		/// Loops until _clearThreadExit is set: every 500 ms it tries for up to 500 ms to lock the
		/// list and skips the round if the lock is not free. Shutdown can therefore take about a
		/// second to be noticed.
		/// </summary>
		protected void clearThread()
		{
			while (!_clearThreadExit) {
				Thread.Sleep(500);
				//等0.5秒时间是否允许获得控制权
				bool rlt = !_MutexClient.WaitOne(500, false);
				if (!rlt) {
					try {
						//															定时清除已经断开的连接
						for (int cnt = mRemotingConnection.Count - 1; cnt >= 0; cnt--) {
							rlt = mRemotingConnection[cnt].mRemoveMe;
							if (rlt) {
								mRemotingConnection[cnt].Dispose();
								mRemotingConnection.RemoveAt(cnt);
							}
						}
					} finally {
						//  释放控制权
						_MutexClient.ReleaseMutex();
					}
				}
			}
		}

		/// <summary>
		/// Local port handed to the client connection when it dials out.
		/// </summary>
		private int _localPort = 0;
		/// <summary>
		/// Marks old connections and closes any server before dialing, so this peer is never host
		/// and client at once. Returns true only if connectServer succeeds. On failure the
		/// connection is disposed, and a mutex timeout also returns false, which makes run fall
		/// back to being host.
		/// </summary>
		internal bool runAsClient()
		{
			//																				清除原有的link
			removeConnection();
			
			//																				如果这个实例是个服务端的话．把服务端停掉
			removeServer();
			
			//																				等三秒时间，是否允许获得控制权
			bool rlt = !_MutexClient.WaitOne(3000, false);
			if (!rlt) {
				try {
					raiseEventRemotingMessage(EnumRemotingStatus.searching, "正在搜寻主机");
					RemotingConnectionForClient connection = new RemotingConnectionForClient(this, _remoteEndPoint, _localPort);
					rlt = !connection.connectServer().isTrue();
					if (!rlt) {
						mIsServer = false;
						clientAddConnection(connection);

						raiseEventRemotingMessage(EnumRemotingStatus.isSlaver, "搜寻到主机，客户端服务启动完成..");


						return true;
					} else {
						connection.Dispose();
						connection = null;

						return false;
					}
				} finally {
					//  释放控制权
					_MutexClient.ReleaseMutex();
				}
			} else {
				return false;
			}
		}
		
		/// <summary>
		/// The mutexes must exist before anything else runs, since every later step waits on them.
		/// The sweeper starts last, whichever role was taken.
		/// </summary>
		public void run()
		{
			_MutexClient = new Mutex();
			_mutexServer = new Mutex();

			//																				尝试着起动一下客户端
			bool rlt = runAsClient();
			if (!rlt) { //																启动客户端失败，需要去起动服务端
				raiseEventRemotingMessage(EnumRemotingStatus.changing, "没有搜寻到主机，本机开始起动服务端...");
				runAsServer(true);
			}
			
			//																				死掉的连接清掉
			_clearThread = new Thread(new ThreadStart(clearThread));
			_clearThread.Start();
		}


		#region Dispose

		private bool _disposed = false;
		/// Implement IDisposable.
		/// Do not make this method virtual.
		/// A derived class should not be able to override this method.
		public void Dispose()
		{
			dispose(true);
			// Take yourself off the Finalization queue to prevent finalization of this object 
			GC.SuppressFinalize(this);
		}
		
		/// <summary>
		/// dispose(bool pIsDisposing) executes in two distinct scenarios.
		/// If pIsDisposing is true, the method has been called directly or indirectly by a user's code via the Dispose method.
		/// Both managed and unmanaged resources can be disposed.
		/// 
		/// If pIsDisposing is false, the method has been called by the runtime from inside the finalizer and you should 
		/// not reference other objects. Only unmanaged resources can be disposed.
		/// </summary>
		/// <param name="pIsDisposing"></param>
		protected virtual void dispose(bool pIsDisposing)
		{
			// Managed cleanup runs only when run() has created both mutexes. The clear thread is
			// stopped by setting its exit flag and joining it, so the call blocks until the
			// thread's current sleep and wait finish.
			if (!_disposed) {
				// If isDisposing equals true, dispose all managed 
				// and unmanaged resources.
				if (pIsDisposing) {
					// Dispose managed resources.
					//线程退出标志 
					mPause = true;
					if (_MutexClient != null && _mutexServer != null) {
						removeConnection();
						removeServer();
					}
				}
				if (_clearThread != null) {
					_clearThreadExit = true;
					_clearThread.Join();
					_clearThread = null;
				}
			}
			// Note that this is not thread safe.
			// Another thread could start disposing the object
			// after the managed resources are disposed,
			// but before the disposed flag is set to true.
			// If thread safety is necessary, it must be
			// implemented by the client.
			_disposed = true;
		}

		//	Use C# destructor syntax for finalization code.
		//	This destructor will run only if the Dispose method
		//	does not get called.
		//	It gives your base class the opportunity to finalize.
		//	Do not provide destructors in types derived from this class.
		~LorvinixRemoting()
		{
			dispose(false);
		}
		#endregion
		
	}
}

using System;
using System.Text;
using System.Net.Sockets;
using System.Net;
using System.IO;
using System.Threading;
using System.Runtime.Serialization.Formatters.Binary;
using System.Runtime.Serialization;
using System.Reflection;

using Lorvinix.ShareModule;
using Lorvinix.Remoting.Properties;
using Lorvinix.Contracts.Share;
using System.Xml.Serialization;

namespace Lorvinix.Remoting
{
    public class RemotingConnection:IDisposable
    {
        #region property definition

        /// <summary>
        /// used to filte the message come from self
        /// </summary>
        public Guid mGID { get; set; }

        public event EventHandler<TEventArg<ETRemotingData>> eReceiveData;
        public void raiseEventReceiveData(ETRemotingData pData)
        {
            if (eReceiveData != null)
            {
                //BeginInvoke takes a delegate of one handler: each handler is started by itself
                foreach (EventHandler<TEventArg<ETRemotingData>> tmpHandler in eReceiveData.GetInvocationList())
                {
                    tmpHandler.BeginInvoke(this, new TEventArg<ETRemotingData>(pData), null, null);
                }
            }
        }

        /// <summary>
        /// the tcp client of this connection
        /// </summary>
        protected TcpClient _tcpClient;

        protected IPEndPoint _remoteEndPoint;
        protected int _localPort;

        protected volatile bool _readThreadExit;
        protected Thread _readThread;

        protected IRemotingHandler _manager;

        /// <summary>
        /// the connection is being removed
        /// </summary>
        public volatile bool mRemoveMe;

        /// <summary>
        /// raised when the connection is closed
        /// </summary>
        public EventHandler eConnectionClosed;

        protected DateTime _LastCommTime=DateTime.Now;
        /// <summary>
        /// 0:unknow
        /// 1.Binary
        /// 2.xml
        /// </summary>
        protected int _dataSerializeType=1;

        #endregion property definition

        #region method definition
        /// <summary>
        /// initial the connection
        /// </summary>
        /// <param name="pRemoteEndPoint"></param>
        /// <param name="pLocalPort"></param>
        protected RemotingConnection(IRemotingHandler pManager, IPEndPoint pRemoteEndPoint, int pLocalPort)
        {
            //initailization the id
            mGID =System.Guid.NewGuid();

            _remoteEndPoint = pRemoteEndPoint;
            _localPort = pLocalPort;
            _manager = pManager;
        }


        /// <summary>
        /// initial the connection with an accepted client and start reading
        /// </summary>
        /// <param name="pClient"></param>
        protected RemotingConnection(IRemotingHandler pManager, TcpClient pClient)
        {
            //initailization the id
            mGID = System.Guid.NewGuid();

            _tcpClient = pClient;
            _manager = pManager;
            beginRead();

        }

        /// <summary>
        /// the tcp client is connected or not
        /// </summary>
        public bool isActived
        {
            get {
                if (_tcpClient != null && _tcpClient.Connected)
                {
                    return true;
                }
                return false;
            }
        }

        /// <summary>
        /// start read buffer from tcp client
        /// </summary>
        protected void beginRead()
        {
            _readThread = new Thread(readThread);
            _readThread.Start();
        }

        /// <summary>
        /// get message bink from internal buffer
        /// </summary>
        /// <returns></returns>
        protected SuccessFailResult readDataFromStream()
        {
            //the connection is being removed or closed
            if (mRemoveMe || _tcpClient == null || !_tcpClient.Connected) { return SuccessFailResult.mDoNothingResult; }

            if (_tcpClient.Available <= 0) { return SuccessFailResult.mDoNothingResult; }
             
            
            byte[] result = new byte[4];

            //using var value to indicate the client is connectd or not,when remote host disconnected,should be return false
            int tmpValue = int.MinValue;
            NetworkStream tmpStream = _tcpClient.GetStream();
            do
            {
                //if socket has not message,then return
                if (_tcpClient.Available <= 0) { return SuccessFailResult.mDoNothingResult; }
                //if close the socket,then return
                if (mRemoveMe) { return SuccessFailResult.mDoNothingResult; }

                tmpStream.Read(result, 0, 4);
                //get the header,it used to indicate the connection is connected or not
                tmpValue = BitConverter.ToInt32(result, 0);
            } while (tmpValue != int.MaxValue);

            //get the length of the body
            tmpStream.Read(result, 0, 4);
            int dataLength = BitConverter.ToInt32(result, 0);

            byte[] tmpData = new byte[dataLength];
            int tmpReadLength = 0;
            int timeout=0;
            while (dataLength > tmpReadLength)
            {
                //close the socket
                if (mRemoveMe) { return SuccessFailResult.mDoNothingResult; }
                //take what has come: a message larger than the receive buffer is never there whole
                if (_tcpClient.Available > 0) { tmpReadLength += tmpStream.Read(tmpData, tmpReadLength, dataLength - tmpReadLength); continue; }
                System.Threading.Thread.Sleep(50);
                timeout++;
                //time out 5 sends
                if (timeout > 100)
                {
                    int tmpDataLength1 = _tcpClient.Available;
                    byte[] tmpData1 = new byte[tmpDataLength1];
                    //skip all the bytes (a read of none would wait for the next)
                    if (tmpDataLength1 > 0) { tmpStream.Read(tmpData1, 0, tmpDataLength1); }
                    return SuccessFailResult.mDoNothingResult;
                }

            }

            MemoryStream tmpOutputDataStream = new MemoryStream(tmpData);

            SuccessFailResult<ETRemotingData> tmpResult = getObjectFromStream(tmpOutputDataStream);
            if (tmpResult.mResult == EMSuccessFail.resultSuccess)
            {
                if (mRemoveMe) { return SuccessFailResult.mDoNothingResult; }
                raiseEventReceiveData(tmpResult.mValue);
                _LastCommTime = DateTime.Now;
                return SuccessFailResult.mSuccessResult;
            }
            return tmpResult.toSuccessFailResult();
        }

        /// <summary>
        /// send heart beat,if not send within default time (60 second) in order to keep connection actived
        /// </summary>
        /// <returns></returns>
        protected SuccessFailResult sendHeartBeart()
        {
            //the connection is being removed
            if (mRemoveMe) { return SuccessFailResult.mDoNothingResult; }

            if (DateTime.Now.Subtract(new TimeSpan(0, 0, 60)) > _LastCommTime)
            {
                ETRemotingData tmpData=new ETRemotingData();
                tmpData.mTransType = EMRemotingPacketType.heartbeat;
                tmpData.mHostGID = Guid.Empty;
                tmpData.mObjectName = string.Empty;
                tmpData.mKey = "";
                tmpData.mClass = "";
                tmpData.setValue(DateTime.Now);
                return send(tmpData);
            }
            return SuccessFailResult.mDoNothingResult;
        }



        /// <summary>
        /// read data from tcpclient
        /// </summary>
        protected virtual void readThread()
        {
            try
            {
                //always read the stream
                while (!_readThreadExit)
                {
                    //the connection is being removed or closed
                    if (mRemoveMe || _tcpClient == null || !_tcpClient.Connected) { return; }

                    // keeps the link alive and finds a dead partner: a failed send closes the connection
                    sendHeartBeart();

                    // readable with nothing to read: the partner has closed the link
                    if (_tcpClient.Client.Poll(0, SelectMode.SelectRead) && _tcpClient.Available == 0) { raiseEventAndCloseSelf(); return; }

                    if (_tcpClient.Available > 0)
                    {
                        SuccessFailResult tmpResult = readDataFromStream();
                        //has error
                        if (tmpResult.mResult == EMSuccessFail.resultFail)
                        {
                            _manager.raiseEventRemotingMessage(EMRemotingStatus.error, tmpResult.mInfo);
                            raiseEventAndCloseSelf();
                        }
                    }
                    System.Threading.Thread.Sleep(50);
                }
            }

            catch (Exception ex)
            {
                if (_tcpClient == null || !_tcpClient.Connected)
                {
                    _manager.raiseEventRemotingMessage(EMRemotingStatus.error, Resource.rsConnectionClosed + "," + Resource.rsUnableTransmitData + ":" + ex.Message);
                    raiseEventAndCloseSelf();
                }
                //still connected (a bad frame): report it and close, as the thread reads no more
                else
                {
                    _manager.raiseEventRemotingMessage(EMRemotingStatus.error, ex.Message);
                    raiseEventAndCloseSelf();
                }
            }

        }

        /// <summary>
        /// raise closed event
        /// </summary>
        protected void raiseEventAndCloseSelf()
        {
            if (_tcpClient != null && _tcpClient.Connected)
            {
                _tcpClient.Close();
                // a closed TcpClient throws on Connected: the checks before each use look for null
                _tcpClient = null;
            }
            if (eConnectionClosed != null)
            {
                eConnectionClosed(this, EventArgs.Empty);
            }
        }

        /// <summary>
        /// send data to remote 
        /// </summary>
        /// <param name="pData"></param>
        internal SuccessFailResult send(ETRemotingData pData)
        {
            //nothing to send or the connection is being removed
            if (pData == null || mRemoveMe) { return SuccessFailResult.mDoNothingResult; }

            //disconnected
            if (_tcpClient == null || !_tcpClient.Connected) { return SuccessFailResult.createFailResult(Resource.rsConnectionClosed); }

            MemoryStream tmpStream = getStreamFromObject(pData);
            //the data could not be serialized
            if (tmpStream == null) { return SuccessFailResult.createFailResult(Resource.rsExceptionSendData); }
            
            try
            {
                NetworkStream tmpNetworkStream = _tcpClient.GetStream();
                int tmpLength = (int)tmpStream.Length;
                tmpNetworkStream.Write(BitConverter.GetBytes(int.MaxValue), 0, 4);
                tmpNetworkStream.Write(BitConverter.GetBytes(tmpLength), 0, 4);
                tmpNetworkStream.Write(tmpStream.GetBuffer(), 0, tmpLength);

                //update time
                _LastCommTime = DateTime.Now;

                return SuccessFailResult.mSuccessResult;
            }

            catch (IOException ex)
            {

                if (_tcpClient == null || !_tcpClient.Connected)
                {
                    _manager.raiseEventRemotingMessage(EMRemotingStatus.changing, Resource.rsConnectionClosed + "," + Resource.rsUnableTransmitData + ":" +ex.Message);
                    raiseEventAndCloseSelf();
                }

                return SuccessFailResult.createFailResultAutoConcat(Resource.rsExceptionSendData, ex);
            }
        }


        /// <summary>
        /// send a packet of LorvinixRemoting's API: type to mClass, key to mKey, value as text
        /// </summary>
        internal SuccessFailResult send(RemotingData pData)
        {
            if (pData == null) { return SuccessFailResult.mDoNothingResult; }
            ETRemotingData tmpData = new ETRemotingData();
            tmpData.mTransType = pData.mCommandType;
            tmpData.mHostGID = pData.mTarget;
            tmpData.mClass = pData.mType;
            tmpData.mObjectName = string.Empty;
            tmpData.mKey = pData.mKey;
            tmpData.setValue(pData.mValue);
            return send(tmpData);
        }

        /// <summary>
        /// get the stream from data
        /// </summary>
        /// <param name="pData"></param>
        /// <returns></returns>
        protected MemoryStream getStreamFromObject(ETRemotingData pData)
        {
            try
            {
                MemoryStream tmpStream = new MemoryStream();
                if (_dataSerializeType == 1)
                {
                    IFormatter binFormatter = new BinaryFormatter();
                    binFormatter.Serialize(tmpStream, pData);

                }
                else if (_dataSerializeType == 2)
                {
                    // serializes and creates a memory data  and returns it
                    XmlSerializer xmlSerializer = new XmlSerializer(pData.GetType());
                    xmlSerializer.Serialize(tmpStream, pData);

                }
                return tmpStream;
            }
            //something exceptin in creating stream
            catch (Exception)
            {
                return null;
            }
        }


        /// <summary>
        /// get the data from stream
        /// </summary>
        /// <param name="pStream"></param>
        /// <returns></returns>
        protected SuccessFailResult<ETRemotingData> getObjectFromStream(MemoryStream pStream)
        {
            if (_dataSerializeType == 1)
            {
                // the partner's bytes may name only the types of a packet
                IFormatter tmpFormatter = new BinaryFormatter { Binder = new PacketBinder() };
                try
                {
                    return SuccessFailResult<ETRemotingData>.createSuccessResult((ETRemotingData)tmpFormatter.Deserialize(pStream));
                }
                catch (Exception ex)
                {
                    return SuccessFailResult<ETRemotingData>.createFailResult(ex);
                }
            }
            else if (_dataSerializeType == 2)
            {
                XmlSerializer xmlSerializer = new XmlSerializer(typeof(ETRemotingData));
                try
                {
                    return SuccessFailResult<ETRemotingData>.createSuccessResult((ETRemotingData)xmlSerializer.Deserialize(pStream));


                }
                catch (Exception ex)
                {
                    return SuccessFailResult<ETRemotingData>.createFailResult(ex);
                }
            }
            else
            {
                return SuccessFailResult<ETRemotingData>.createFailResult(string.Format(Resource.rsNotSupportSerializationTypeFmt,_dataSerializeType));
            }
        }

        /// <summary>
        /// Gives BinaryFormatter only the types that an ETRemotingData packet holds (send writes no
        /// other), found by name and assembly name as the default binding does; any other type in
        /// the received bytes is refused before it is made.
        /// </summary>
        private sealed class PacketBinder : SerializationBinder
        {
            private static readonly Type[] _PacketTypes = { typeof(ETRemotingData), typeof(EMRemotingPacketType), typeof(Guid) };

            public override Type BindToType(string assemblyName, string typeName)
            {
                foreach (Type tmpType in _PacketTypes)
                {
                    if (tmpType.FullName == typeName && tmpType.Assembly.GetName().Name == new AssemblyName(assemblyName).Name) { return tmpType; }
                }
                throw new SerializationException(typeName + ", " + assemblyName);
            }
        }
        #endregion method definition

        #region IDisposable 成员
        private bool _disposed = false;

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
                    _readThreadExit = true;
                    if (_readThread != null) { _readThread.Join(3000); }
                    if (_tcpClient != null && _tcpClient.Connected) { _tcpClient.Close(); }

                }

                _manager = null;
                _readThread = null;
                _tcpClient = null;
                eConnectionClosed = null;
                eReceiveData = null;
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

        ~RemotingConnection()
        {
            Dispose(false);
        }

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public void writerDebug(string _debugMessage, string pFileName)
        {
            try
            {
                string _message = " " + DateTime.Now.ToLongTimeString() + _debugMessage + "\r\n";
                System.IO.File.AppendAllText(Environment.CurrentDirectory + string.Format("\\AppLog\\RemotingDebug{0}.txt",DateTime.Today.ToString("yyyyMMdd")), _message);
            }
            catch { }
        }

    }
}

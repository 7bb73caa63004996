/*
 * Drives LorvinixRemoting pairs, and the lower-level RemotingServer and connection classes, over
 * loopback sockets. The first instance to run on a port becomes master and listens. A second
 * instance pointed at that port becomes standby and connects, and each test waits for the listener
 * and for mAssociateActive before sending. Raw TcpClient peers check the wire format directly: an
 * int.MaxValue marker, a four-byte length and a BinaryFormatter body. Bytes before the marker are
 * skipped, while an unreadable body, a foreign type or a negative length raises an error status
 * and ends that link. Other tests cover takeover, accepting after a failed hand-over, multiple
 * receive subscribers, unwritable packets and the idle heartbeat.
 */
using System;
using System.Collections.Concurrent;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Runtime.Serialization.Formatters.Binary;
using System.Threading;
using Lorvinix.Contracts.Share;
using Xunit;

namespace Lorvinix.Remoting.Tests
{
    // The master/standby link of DalnoLix.TankMonitor's TMRemotingManager over loopback: roles, the frame on the wire
    // (int.MaxValue, length, BinaryFormatter ETRemotingData) and the idle heartbeat.
    public class RemotingTests
    {
        /// <summary>
        /// One five-second limit shared by the polling helpers and most TryTake calls.
        /// </summary>
        static readonly TimeSpan Wait = TimeSpan.FromSeconds(5);

        /// <summary>
        /// Port 0 lets the system pick a free port. The listener stops at once, so the port is only
        /// likely to stay free and is not held.
        /// </summary>
        static int freePort()
        {
            var l = new TcpListener(IPAddress.Loopback, 0);
            l.Start();
            int port = ((IPEndPoint)l.LocalEndpoint).Port;
            l.Stop();
            return port;
        }

        static void waitListening(int pPort)
        {
            // the listener runs on RemotingServer's own thread
            var until = DateTime.Now + Wait;
            while (DateTime.Now < until)
            {
                // Reads the system's list of active TCP listeners, so the probe itself opens no
                // connection to the port being watched.
                foreach (var ep in System.Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties().GetActiveTcpListeners())
                    if (ep.Port == pPort) return;
                Thread.Sleep(50);
            }
            throw new TimeoutException("no listener on " + pPort);
        }

        /// <summary>
        /// Checks the condition every 50 ms and throws TimeoutException once Wait has passed
        /// without it holding.
        /// </summary>
        static void until(Func<bool> pCheck)
        {
            var end = DateTime.Now + Wait;
            while (!pCheck())
            {
                if (DateTime.Now > end) throw new TimeoutException();
                Thread.Sleep(50);
            }
        }

        /// <summary>
        /// Builds a frame as the link writes it: the marker, the body length, then the serialized
        /// body. A 100-byte body gives a 108-byte frame, and both integers use BitConverter's
        /// machine byte order.
        /// </summary>
        static byte[] frame(object pData)
        {
            var ms = new MemoryStream();
            new BinaryFormatter().Serialize(ms, pData);
            var body = ms.ToArray();
            var outStream = new MemoryStream();
            outStream.Write(BitConverter.GetBytes(int.MaxValue), 0, 4);
            outStream.Write(BitConverter.GetBytes(body.Length), 0, 4);
            outStream.Write(body, 0, body.Length);
            return outStream.ToArray();
        }

        static byte[] readExactly(NetworkStream pStream, int pCount)
        {
            var buf = new byte[pCount];
            int got = 0;
            while (got < pCount)
            {
                // NetworkStream.Read may return fewer bytes than asked, so the loop continues
                // until pCount bytes are in.
                int n = pStream.Read(buf, got, pCount - got);
                // A read of zero means the peer closed the stream.
                if (n <= 0) throw new EndOfStreamException();
                got += n;
            }
            return buf;
        }

        [Fact]
        public void FirstStartsAsMasterSecondAsStandbyAndDataAndCommandsCrossTheLink()
        {
            int port = freePort();
            var endPoint = new IPEndPoint(IPAddress.Loopback, port);
            var statusA = new ConcurrentQueue<EnumRemotingStatus>();
            var statusB = new ConcurrentQueue<EnumRemotingStatus>();
            var dataAtA = new BlockingCollection<string>();
            var commandsAtB = new BlockingCollection<string>();

            // Both instances share the listening port and point at it, so whichever runs first
            // decides the roles.
            using (var a = new LorvinixRemoting(port, endPoint, freePort()))
            using (var b = new LorvinixRemoting(port, endPoint, freePort()))
            {
                a.eRemotingMessage += (s, m) => statusA.Enqueue(s);
                b.eRemotingMessage += (s, m) => statusB.Enqueue(s);
                a.eReceiveData += (t, k, v) => dataAtA.Add(t + "|" + k + "|" + v);
                b.eReceiveCommand += (c, p, p2) => commandsAtB.Add(c + "|" + p + "|" + p2);

                a.run();
                Assert.True(a.mIsServer);
                Assert.Contains(EnumRemotingStatus.beginAsMaster, statusA);
                // Makes sure a's listener is up before b runs, so b finds a master to connect to.
                waitListening(port);

                b.run();
                Assert.False(b.mIsServer);
                // DalnoLix.TankMonitor switches its ports to the partner's data on this status
                Assert.Contains(EnumRemotingStatus.isSlaver, statusB);
                // b knows its partner at once, while a learns of the connection later, hence the
                // polling.
                Assert.True(b.mAssociateActive);
                until(() => a.mAssociateActive);

                var gid = Guid.NewGuid().ToString();
                // Data travels from standby to master here, and the command below goes from master
                // to standby; the key and text arrive unchanged, Chinese text included.
                b.sendData("requestCommData", gid, "BB 液位");
                Assert.True(dataAtA.TryTake(out var data, Wait));
                Assert.Equal("requestCommData|" + gid + "|BB 液位", data);

                a.sendCommad("useActualComm", gid, "");
                Assert.True(commandsAtB.TryTake(out var command, Wait));
                Assert.Equal("useActualComm|" + gid + "|", command);

                // a standby that stops is no partner any more: DalnoLix.TankMonitor then keeps its own ports
                b.Dispose();
                // After b is disposed, a notices the lost link and stays master.
                until(() => !a.mAssociateActive);
                Assert.True(a.mIsServer);
            }
        }

        [Fact]
        public void ADataMessageLargerThanTheReceiveBufferArrivesWhole()
        {
            int port = freePort();
            var endPoint = new IPEndPoint(IPAddress.Loopback, port);
            var dataAtA = new BlockingCollection<string>();
            using (var a = new LorvinixRemoting(port, endPoint, freePort()))
            using (var b = new LorvinixRemoting(port, endPoint, freePort()))
            {
                a.eReceiveData += (t, k, v) => dataAtA.Add(v);
                a.run();
                waitListening(port);
                b.run();
                until(() => a.mAssociateActive);

                // Eight mebibytes, far beyond one socket read, so the receiver must join many
                // reads into one frame; the 20-second wait allows for serializing and copying it.
                var value = new string('x', 8 * 1024 * 1024);
                b.sendData("responseCommData", "all", value);
                Assert.True(dataAtA.TryTake(out var data, TimeSpan.FromSeconds(20)), "not received");
                Assert.True(value == data);
            }
        }

        [Fact]
        public void WhenTheMasterStopsTheStandbyTakesOverAndListens()
        {
            int port = freePort();
            var endPoint = new IPEndPoint(IPAddress.Loopback, port);
            var statusB = new BlockingCollection<EnumRemotingStatus>();
            using (var b = new LorvinixRemoting(port, endPoint, freePort()))
            {
                // Not in a using block, because the test disposes it partway through.
                var a = new LorvinixRemoting(port, endPoint, freePort());
                a.run();
                waitListening(port);
                b.eRemotingMessage += (s, m) => statusB.Add(s);
                b.run();
                Assert.False(b.mIsServer);
                until(() => a.mAssociateActive);

                a.Dispose();
                EnumRemotingStatus status;
                // Statuses before changeToMaster are passed over, and the loop fails if ten
                // seconds go by with no new status.
                do Assert.True(statusB.TryTake(out status, TimeSpan.FromSeconds(10)), "no takeover");
                while (status != EnumRemotingStatus.changeToMaster);
                Assert.True(b.mIsServer);
                // The former standby now listens on the shared port.
                waitListening(port);
            }
        }

        [Fact]
        public void FramesOnTheWireAreMarkerLengthAndPayloadAndJunkBeforeTheMarkerIsSkipped()
        {
            int port = freePort();
            var commands = new BlockingCollection<string>();
            // A lone instance runs as master, so the test's raw TcpClient becomes its partner.
            using (var master = new LorvinixRemoting(port, new IPEndPoint(IPAddress.Loopback, port), 0))
            {
                master.eReceiveCommand += (c, p, p2) => commands.Add(c + "|" + p + "|" + p2);
                master.run();
                waitListening(port);

                using (var raw = new TcpClient())
                {
                    raw.Connect(IPAddress.Loopback, port);
                    var stream = raw.GetStream();
                    until(() => master.mAssociateActive);

                    // master -> raw peer
                    master.sendData("responseCommData", "k1", "v1");
                    // The frame is read back by hand: the marker, then the length, then exactly
                    // that many bytes for BinaryFormatter.
                    Assert.Equal(int.MaxValue, BitConverter.ToInt32(readExactly(stream, 4), 0));
                    int length = BitConverter.ToInt32(readExactly(stream, 4), 0);
                    var packet = (ETRemotingData)new BinaryFormatter().Deserialize(new MemoryStream(readExactly(stream, length)));
                    Assert.Equal(EnumRemotingPacketType.data, packet.mTransType);
                    Assert.Equal("responseCommData", packet.mClass);
                    Assert.Equal("k1", packet.mKey);
                    Assert.Equal("v1", packet.getValueString());

                    // raw peer -> master, behind a junk word
                    var command = new ETRemotingData { mTransType = EnumRemotingPacketType.command, mClass = "useActualComm", mKey = "p1" };
                    command.setValue("p2");
                    var bytes = frame(command);
                    // 12345 is not the marker, so the receiver has to skip these four bytes and
                    // find the marker that follows.
                    stream.Write(BitConverter.GetBytes(12345), 0, 4);
                    stream.Write(bytes, 0, bytes.Length);
                    Assert.True(commands.TryTake(out var got, Wait));
                    Assert.Equal("useActualComm|p1|p2", got);

                    // a frame whose payload can't be read is an error and ends that link only
                    var statuses = new BlockingCollection<EnumRemotingStatus>();
                    master.eRemotingMessage += (s, m) => statuses.Add(s);
                    // Right marker and a length of 8, but the eight bytes are not a
                    // BinaryFormatter stream, so reading the body fails.
                    stream.Write(BitConverter.GetBytes(int.MaxValue), 0, 4);
                    stream.Write(BitConverter.GetBytes(8), 0, 4);
                    stream.Write(new byte[] { 1, 2, 3, 4, 5, 6, 7, 8 }, 0, 8);
                    Assert.True(statuses.TryTake(out var status, Wait));
                    Assert.Equal(EnumRemotingStatus.error, status);
                    until(() => !master.mAssociateActive);
                    // The master role survives losing this link.
                    Assert.True(master.mIsServer);
                }
            }
        }

        // Any other serializable type: it notes when BinaryFormatter has made one.
        [Serializable]
        public class NotAPacket
        {
            /// <summary>
            /// Set from the OnDeserialized callback, which BinaryFormatter runs after building an
            /// instance, so it stays false unless an instance was built.
            /// </summary>
            public static volatile bool mMade;

            [System.Runtime.Serialization.OnDeserialized]
            void made(System.Runtime.Serialization.StreamingContext pContext) { mMade = true; }
        }

        [Fact]
        public void AFrameHoldingAnotherTypeIsAnErrorAndThatTypeIsNeverMade()
        {
            int port = freePort();
            var statuses = new BlockingCollection<EnumRemotingStatus>();
            using (var master = new LorvinixRemoting(port, new IPEndPoint(IPAddress.Loopback, port), 0))
            {
                master.eRemotingMessage += (s, m) => statuses.Add(s);
                master.run();
                waitListening(port);
                using (var raw = new TcpClient())
                {
                    raw.Connect(IPAddress.Loopback, port);
                    until(() => master.mAssociateActive);

                    // A well-formed frame whose body is a NotAPacket, not an ETRemotingData.
                    var bytes = frame(new NotAPacket());
                    raw.GetStream().Write(bytes, 0, bytes.Length);
                    EnumRemotingStatus status;
                    do Assert.True(statuses.TryTake(out status, Wait), "no error");
                    while (status != EnumRemotingStatus.error);
                    Assert.False(NotAPacket.mMade);
                }
            }
        }

        [Fact]
        public void AFrameOfNegativeLengthIsAnErrorAndEndsTheLink()
        {
            int port = freePort();
            var statuses = new BlockingCollection<EnumRemotingStatus>();
            using (var master = new LorvinixRemoting(port, new IPEndPoint(IPAddress.Loopback, port), 0))
            {
                master.eRemotingMessage += (s, m) => statuses.Add(s);
                master.run();
                waitListening(port);
                using (var raw = new TcpClient())
                {
                    raw.Connect(IPAddress.Loopback, port);
                    until(() => master.mAssociateActive);

                    var stream = raw.GetStream();
                    stream.Write(BitConverter.GetBytes(int.MaxValue), 0, 4);
                    // A length of -1 is rejected with an error status, and the link is closed.
                    stream.Write(BitConverter.GetBytes(-1), 0, 4);
                    EnumRemotingStatus status;
                    do Assert.True(statuses.TryTake(out status, Wait), "no error");
                    while (status != EnumRemotingStatus.error);
                    until(() => !master.mAssociateActive);
                }
            }
        }

        [Fact]
        public void DisposingAnInstanceThatNeverRanEndsQuietly()
        {
            // Dispose with no earlier run must return without throwing; finishing is the whole
            // check.
            new LorvinixRemoting(freePort(), new IPEndPoint(IPAddress.Loopback, freePort()), 0).Dispose();
        }

        // Fails to take the first connection it is handed, and keeps the later ones.
        class RefusingOnceHandler : IRemotingHandler
        {
            public int mCalls;
            public TcpClient mTaken;

            public void raiseEventRemotingMessage(EnumRemotingStatus pRemotingStatus, string pMessage) { }

            public void serverAddConnectionWithTP(TcpClient pClient)
            {
                // Counted with Interlocked.Increment, so only the first hand-over throws
                // IOException.
                if (Interlocked.Increment(ref mCalls) == 1) throw new IOException("not now");
                // Stored for the test to close, since the handler now holds this client.
                mTaken = pClient;
            }
        }

        [Fact]
        public void TheServerGoesOnAcceptingAfterAHandOverFails()
        {
            int port = freePort();
            var serverSide = new RefusingOnceHandler();
            using (var server = new RemotingServer(serverSide, port))
            using (var first = new TcpClient())
            using (var second = new TcpClient())
            {
                server.start();
                waitListening(port);
                first.Connect(IPAddress.Loopback, port);
                until(() => serverSide.mCalls == 1);
                second.Connect(IPAddress.Loopback, port);
                // The second client is taken only if the accept loop kept running after the first
                // hand-over threw.
                until(() => serverSide.mTaken != null);
                serverSide.mTaken.Close();
            }
        }

        class Handler : IRemotingHandler
        {
            /// <summary>
            /// Collects every packet raised by the server-side connection.
            /// </summary>
            public readonly BlockingCollection<ETRemotingData> mReceived = new BlockingCollection<ETRemotingData>();
            public RemotingConnectionForServer mConnection;

            public void raiseEventRemotingMessage(EnumRemotingStatus pRemotingStatus, string pMessage) { }

            public void serverAddConnectionWithTP(TcpClient pClient)
            {
                // Each accepted client gets a RemotingConnectionForServer, and a later client
                // would replace mConnection.
                mConnection = new RemotingConnectionForServer(this, pClient);
                mConnection.eReceiveData += (s, e) => mReceived.Add(e.mArg);
            }
        }

        class IdleClient : RemotingConnectionForClient
        {
            public IdleClient(IRemotingHandler pManager, IPEndPoint pRemote) : base(pManager, pRemote, 0) { }

            /// <summary>
            /// Backdates _LastCommTime by 61 seconds so that the link looks idle, which the tests
            /// expect to produce a heartbeat within Wait.
            /// </summary>
            public void lastSentLongAgo() { _LastCommTime = DateTime.Now.AddSeconds(-61); }
        }

        [Fact]
        public void EveryHandlerOfTheConnectionGetsThePacket()
        {
            int port = freePort();
            var serverSide = new Handler();
            using (var server = new RemotingServer(serverSide, port))
            {
                server.start();
                waitListening(port);
                using (var client = new IdleClient(new Handler(), new IPEndPoint(IPAddress.Loopback, port)))
                {
                    Assert.Equal(EMSuccessFail.resultSuccess, client.connectServer().mResult);
                    until(() => serverSide.mConnection != null);
                    var second = new BlockingCollection<ETRemotingData>();
                    // A second subscriber added after the first; both must get the same heartbeat.
                    serverSide.mConnection.eReceiveData += (s, e) => second.Add(e.mArg);

                    client.lastSentLongAgo();
                    Assert.True(serverSide.mReceived.TryTake(out _, Wait));
                    Assert.True(second.TryTake(out _, Wait));
                    // The test disposes the accepted connection itself.
                    serverSide.mConnection.Dispose();
                }
            }
        }

        // A standby that sends a packet of its own making.
        class PacketSender : RedundancyHandler
        {
            public PacketSender(int pListeningPort, IPEndPoint pRemote) : base(pListeningPort, pRemote, 0) { }

            /// <summary>
            /// Exposes the protected sendInternal so a test can send an ETRemotingData of its own
            /// making.
            /// </summary>
            public Lorvinix.ShareModule.SuccessFailResult sendPacket(ETRemotingData pData) { return sendInternal(pData); }
        }

        class Unwritable { }

        // BinaryFormatter can't write it: one of its values is of a type not marked serializable.
        [Serializable]
        class PacketWithAnUnwritableValue : ETRemotingData
        {
            /// <summary>
            /// Unwritable lacks [Serializable], so BinaryFormatter throws SerializationException
            /// when it reaches this field.
            /// </summary>
            public Unwritable mExtra = new Unwritable();
        }

        [Fact]
        public void APacketThatCannotBeWrittenIsAFailedSendAndNoException()
        {
            int port = freePort();
            var serverSide = new Handler();
            using (var server = new RemotingServer(serverSide, port))
            {
                server.start();
                waitListening(port);
                using (var standby = new PacketSender(freePort(), new IPEndPoint(IPAddress.Loopback, port)))
                {
                    standby.start();
                    // The server is already listening on the remote port, so start makes this
                    // instance a standby.
                    Assert.False(standby.isMaster);
                    // The failed serialization comes back as resultFail instead of an exception.
                    Assert.Equal(EMSuccessFail.resultFail, standby.sendPacket(new PacketWithAnUnwritableValue()).mResult);
                    until(() => serverSide.mConnection != null);
                    serverSide.mConnection.Dispose();
                }
            }
        }

        [Fact]
        public void AnIdleLinkSendsAHeartbeat()
        {
            int port = freePort();
            var serverSide = new Handler();
            using (var server = new RemotingServer(serverSide, port))
            {
                server.start();
                waitListening(port);
                using (var client = new IdleClient(new Handler(), new IPEndPoint(IPAddress.Loopback, port)))
                {
                    Assert.Equal(EMSuccessFail.resultSuccess, client.connectServer().mResult);
                    // nothing goes out while the link is in use
                    Assert.False(serverSide.mReceived.TryTake(out _, TimeSpan.FromMilliseconds(500)));

                    client.lastSentLongAgo();
                    Assert.True(serverSide.mReceived.TryTake(out var beat, Wait));
                    // The packet that arrives after backdating is a heartbeat, not data or a
                    // command.
                    Assert.Equal(EnumRemotingPacketType.heartbeat, beat.mTransType);
                    serverSide.mConnection.Dispose();
                }
            }
        }
    }
}

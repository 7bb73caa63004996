/*
 * Exercises the OPC DA client against TestServer, which is found through its ProgId, and against
 * the simulator in the program folder. TestServer serves item values from a static dictionary that
 * the tests write directly, and its Fail flag makes reads throw. The tests cover three cases. The
 * first DataChanged callback carries the known items and later callbacks carry only changed ones,
 * while an unknown item fails with E_UNKNOWNITEMID. Two threads can connect at once. A named
 * remote host throws COMException, and a server whose reads throw ends up disconnected.
 */
namespace Lorvinix.OpcClient.Tests {
	using System;
	using System.Collections.Concurrent;
	using System.Collections.Generic;
	using System.Linq;
	using System.Runtime.InteropServices;
	using System.Threading;
	using Lorvinix.OpcClient.DA;
	using Xunit;

	/// <summary>A server class of this test assembly whose item values the tests set; Fail makes its reads throw.</summary>
	[ProgId("OpcClientTests.Server")]
	public class TestServer : IOpcDaServer {
		/// <summary>
		/// Static, so every server instance sees the same values; a test fills it before connecting
		/// and changes it while the group is active.
		/// </summary>
		public static readonly ConcurrentDictionary<string, object> Values = new ConcurrentDictionary<string, object>();
		public static volatile bool Fail;

		public string[] Browse() {
			return Values.Keys.ToArray();
		}

		public ItemValue Read(string itemId) {
			if (Fail) throw new InvalidOperationException("server gone");
			object _value;
			// An id absent from Values yields null rather than an exception.
			if (!Values.TryGetValue(itemId, out _value)) return null;
			return new ItemValue { ItemName = itemId, Value = _value, Quality = OPCConst.OPC_QUALITY_GOOD, Timestamp = DateTime.Now };
		}
	}

	public class OpcClientTests {
		private static OPCItemConfig item(string pItemID) {
			return new OPCItemConfig(Guid.NewGuid()) { mOpcItemFullName = pItemID };
		}

		[Fact]
		public void DataChangedCarriesAllItemsFirstThenOnlyChangedOnes() {
			TestServer.Values["A"] = 1.0;
			TestServer.Values["B"] = 2.0;
			// The ProgId is given in lower case against the attribute's mixed case, and Connect
			// still succeeds.
			OpcServer _server = new OpcServer("opcclienttests.server", "localhost");
			_server.Connect();
			try {
				OpcGroup _group = _server.AddGroup("GroupOne", 100, true);
				BlockingCollection<ItemValueResult[]> _changes = new BlockingCollection<ItemValueResult[]>();
				_group.DataChanged += (s, r, values) => _changes.Add(values);
				List<OPCItemConfig> _items = new List<OPCItemConfig> { item("A"), item("B"), item("C") };

				ItemResult[] _results = _group.AddItems(_items);

				Assert.False(_results[0].ResultID.Failed);
				// C was never put in Values, so only the third item fails.
				Assert.True(_results[2].ResultID.Failed);
				Assert.Equal("E_UNKNOWNITEMID", _results[2].ResultID.Name.Name);
				ItemValueResult[] _first;
				Assert.True(_changes.TryTake(out _first, 5000));
				// The first callback holds only the two items that exist, A then B, with their
				// client handles and values.
				Assert.Equal(new object[] { _items[0].mClientHandle, _items[1].mClientHandle }, _first.Select(p => p.ClientHandle));
				Assert.Equal(new object[] { 1.0, 2.0 }, _first.Select(p => p.Value));
				// Only B changes, so the next callback holds B alone with its new value 3.0.
				TestServer.Values["B"] = 3.0;
				ItemValueResult[] _next;
				Assert.True(_changes.TryTake(out _next, 5000));
				Assert.Equal("B", Assert.Single(_next).ItemName);
				Assert.Equal(3.0, _next[0].Value);
			} finally {
				_server.Disconnect();
			}
		}

		/// <summary>
		/// Two channels connect at once to a server that lies in the program folder and is not loaded yet (the OPC
		/// simulator): both find it, and both read its items.
		/// </summary>
		[Fact]
		public void TwoChannelsConnectingAtOnceBothFindTheServerOfTheProgramFolder() {
			OpcServer[] _servers = { new OpcServer("Lorvinix.OPCSimulator.1", "localhost"), new OpcServer("Lorvinix.OPCSimulator.1", "localhost") };
			Exception[] _errors = new Exception[2];
			Barrier _start = new Barrier(2);
			// The barrier releases both threads together so that their Connect calls overlap; each
			// thread stores its own exception by index.
			Thread[] _threads = Enumerable.Range(0, 2).Select(i => new Thread(() => {
				_start.SignalAndWait();
				try {
					_servers[i].Connect();
				} catch (Exception ex) {
					_errors[i] = ex;
				}
			})).ToArray();
			foreach (Thread _thread in _threads) _thread.Start();
			foreach (Thread _thread in _threads) _thread.Join();
			try {
				Assert.All(_errors, Assert.Null);
				foreach (OpcServer _server in _servers) {
					ItemResult[] _results = _server.AddGroup("GroupOne", 100, true).AddItems(new[] { item("T01.Level") });
					Assert.False(_results[0].ResultID.Failed);
				}
			} finally {
				foreach (OpcServer _server in _servers) _server.Disconnect();
			}
		}

		[Fact]
		public void OtherHostFailsAndAServerThatStopsAnsweringDisconnects() {
			TestServer.Values["A"] = 1.0;
			OpcServer _remote = new OpcServer("OpcClientTests.Server", "plant-opc-01");
			Assert.Throws<COMException>(() => _remote.Connect());
			Assert.False(_remote.IsConnected);

			OpcServer _server = new OpcServer("OpcClientTests.Server", "");
			_server.Connect();
			try {
				TestServer.Fail = true;
				_server.AddGroup("GroupOne", 100, true).AddItems(new[] { item("A") });
				// Polls up to 50 times at 100 ms, about five seconds, for the failing reads to
				// make the client drop the connection.
				for (int i = 0; i < 50 && _server.IsConnected; i++) Thread.Sleep(100);
				Assert.False(_server.IsConnected);
			} finally {
				TestServer.Fail = false;
				_server.Disconnect();
			}
		}
	}
}

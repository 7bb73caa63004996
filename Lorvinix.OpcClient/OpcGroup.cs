namespace Lorvinix.OpcClient {
	using System;
	using System.Collections.Generic;
	using System.Diagnostics;
	using System.Threading;
	using Lorvinix.OpcClient.DA;

	/// <summary>subscriptionHandle is the group's name; requestHandle is null for the group's own updates.</summary>
	public delegate void DataChangedEventHandler(object subscriptionHandle, object requestHandle, ItemValueResult[] values);

	/// <summary>
	/// A group of items on one server. An active group reads its items every update period and raises DataChanged
	/// with the items whose value or quality changed since the last notification; the first update after items are
	/// added carries all of them. An inactive group raises nothing.
	/// </summary>
	public class OpcGroup {
		/// <summary>The fastest update rate the client serves (ms); a smaller requested rate is raised to it.</summary>
		private const int MinUpdateRate = 100;

		private sealed class GroupItem {
			public string ItemID;
			public object ClientHandle;
			public bool Sent;
			public object LastValue;
			public short LastQuality;
		}

		private readonly OpcServer mServer;
		private readonly string mName;
		private readonly int mUpdateRate;
		private readonly bool mActive;
		private readonly List<GroupItem> mItems = new List<GroupItem>();
		private readonly object mUpdateLock = new object();
		private Timer mTimer;
		private volatile bool mStopped;

		public event DataChangedEventHandler DataChanged;

		internal OpcGroup(OpcServer pServer, string pName, int pUpdateRate, bool pActive) {
			mServer = pServer;
			mName = pName;
			mUpdateRate = Math.Max(pUpdateRate, MinUpdateRate);
			mActive = pActive;
		}

		/// <summary>
		/// Adds one group item per OPCItemConfig, under its item ID (mOpcItemFullName) and client handle (mClientHandle).
		/// An empty item ID or one the server's address space lacks fails for that item alone.
		/// </summary>
		public ItemResult[] AddItems(IEnumerable<OPCItemConfig> pItems) {
			HashSet<string> _known = new HashSet<string>(mServer.getServer().Browse());
			List<ItemResult> _results = new List<ItemResult>();
			lock (mItems) {
				foreach (OPCItemConfig _config in pItems) {
					ItemResult _result = new ItemResult { ItemName = _config.mOpcItemFullName, ResultID = ResultID.S_OK };
					if (string.IsNullOrEmpty(_config.mOpcItemFullName)) {
						_result.ResultID = ResultID.E_INVALIDITEMID;
					} else if (!_known.Contains(_config.mOpcItemFullName)) {
						_result.ResultID = ResultID.E_UNKNOWNITEMID;
					} else {
						mItems.Add(new GroupItem { ItemID = _config.mOpcItemFullName, ClientHandle = _config.mClientHandle });
					}
					_results.Add(_result);
				}
				if (mActive && !mStopped) {
					// The first update comes one period after the items were added.
					if (mTimer == null) {
						mTimer = new Timer(onUpdate, null, mUpdateRate, mUpdateRate);
					} else {
						mTimer.Change(mUpdateRate, mUpdateRate);
					}
				}
			}
			return _results.ToArray();
		}

		internal void stop() {
			lock (mItems) {
				mStopped = true;
				mTimer?.Dispose();
				mTimer = null;
			}
		}

		private void onUpdate(object pState) {
			// An update that is still running (a slow handler) makes this one skip.
			if (!Monitor.TryEnter(mUpdateLock)) return;
			try {
				if (mStopped) return;
				ItemValueResult[] _changed;
				try {
					_changed = readChanged();
				} catch (Exception) {
					// The server no longer answers: the connection is lost.
					mServer.connectionLost();
					return;
				}
				if (_changed.Length == 0 || mStopped) return;
				try {
					DataChanged?.Invoke(mName, null, _changed);
				} catch (Exception ex) {
					// As with a COM callback, a handler's fault stays with the handler.
					Trace.WriteLine("OpcGroup " + mName + ": DataChanged handler failed: " + ex.Message);
				}
			} finally {
				Monitor.Exit(mUpdateLock);
			}
		}

		private ItemValueResult[] readChanged() {
			IOpcDaServer _server = mServer.getServer();
			GroupItem[] _items;
			lock (mItems) {
				_items = mItems.ToArray();
			}
			List<ItemValueResult> _changed = new List<ItemValueResult>();
			foreach (GroupItem _item in _items) {
				ItemValue _value = _server.Read(_item.ItemID)
					?? new ItemValue { ItemName = _item.ItemID, Quality = OPCConst.OPC_QUALITY_CONFIG_ERROR, Timestamp = DateTime.Now };
				if (_item.Sent && Equals(_item.LastValue, _value.Value) && _item.LastQuality == _value.Quality) continue;
				_item.Sent = true;
				_item.LastValue = _value.Value;
				_item.LastQuality = _value.Quality;
				_changed.Add(new ItemValueResult {
					ItemName = _item.ItemID,
					ClientHandle = _item.ClientHandle,
					Value = _value.Value,
					Quality = _value.Quality,
					Timestamp = _value.Timestamp
				});
			}
			return _changed.ToArray();
		}
	}
}

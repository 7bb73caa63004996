namespace Lorvinix.OpcClient {
	using System;
	using System.Runtime.Serialization;

	/// <summary>
	/// One OPC item of a gauge (kept as JSON in TM_Gauge_Config.fOPCItems): the server's item ID and the GaugeData
	/// property it feeds. The client handle is the item's handle in the group, so each data change finds its item.
	/// mValue and mValueResult hold the last value at run time and are not stored.
	/// </summary>
	public class OPCItemConfig {
		public OPCItemConfig() {
		}

		/// <summary>A new item of the gauge pObjGID, with a client handle of its own.</summary>
		public OPCItemConfig(Guid pObjGID) {
			mObjGID = pObjGID;
			mClientHandle = Guid.NewGuid();
		}

		/// <summary>The gauge the item belongs to.</summary>
		public Guid mObjGID { get; set; }
		public Guid mClientHandle { get; set; }
		/// <summary>The item ID on the server.</summary>
		public string mOpcItemFullName { get; set; }
		/// <summary>The name of the GaugeData property the value goes to.</summary>
		public string mDataField { get; set; }
		public double fMin { get; set; }
		public double fMax { get; set; }
		public double mUnitAdjust { get; set; }
		public string mRemark { get; set; }

		[IgnoreDataMember]
		public object mValue { get; set; }

		[IgnoreDataMember]
		public ItemValueResult mValueResult { get; set; }
	}
}

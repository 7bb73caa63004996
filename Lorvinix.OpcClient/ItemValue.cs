namespace Lorvinix.OpcClient {
	using System;
	using System.Xml;

	/// <summary>
	/// OPC DA quality codes (the quality byte of a value: the two top bits give good, uncertain or bad, the next four
	/// the sub-status).
	/// </summary>
	public static class OPCConst {
		public const short OPC_QUALITY_CONFIG_ERROR = 0x04;
		public const short OPC_QUALITY_GOOD = 0xC0;
	}

	/// <summary>A value of one item as the server reads it.</summary>
	public class ItemValue {
		public string ItemName { get; set; }
		public object Value { get; set; }
		/// <summary>One of the OPCConst quality codes.</summary>
		public short Quality { get; set; }
		public DateTime Timestamp { get; set; }
	}

	/// <summary>A value that a group hands to its DataChanged handlers, with the client handle the item was added under.</summary>
	public class ItemValueResult : ItemValue {
		public object ClientHandle { get; set; }
	}

	/// <summary>The outcome of adding one item to a group.</summary>
	public class ItemResult {
		public string ItemName { get; set; }
		public ResultID ResultID { get; set; }
	}

	/// <summary>A result code, named as the OPC DA codes are.</summary>
	public sealed class ResultID {
		public static readonly ResultID S_OK = new ResultID("S_OK", false);
		/// <summary>The item ID is empty.</summary>
		public static readonly ResultID E_INVALIDITEMID = new ResultID("E_INVALIDITEMID", true);
		/// <summary>The server's address space has no such item ID.</summary>
		public static readonly ResultID E_UNKNOWNITEMID = new ResultID("E_UNKNOWNITEMID", true);

		private ResultID(string pName, bool pFailed) {
			Name = new XmlQualifiedName(pName);
			Failed = pFailed;
		}

		public XmlQualifiedName Name { get; }
		public bool Failed { get; }

		public override string ToString() {
			return Name.Name;
		}
	}
}

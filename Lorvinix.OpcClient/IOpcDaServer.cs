namespace Lorvinix.OpcClient.DA {
	/// <summary>
	/// An OPC DA server on this machine, as OpcServer.Connect finds and creates it: a public class with a public
	/// parameterless constructor that implements this interface and whose ProgId attribute (or full name) is the
	/// server's ProgID, or whose Guid attribute is its CLSID.
	/// </summary>
	public interface IOpcDaServer {
		/// <summary>The item IDs of the server's address space.</summary>
		string[] Browse();

		/// <summary>The current value of one item with its quality and timestamp; null for an item ID the server lacks.</summary>
		ItemValue Read(string itemId);
	}
}

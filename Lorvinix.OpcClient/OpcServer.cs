namespace Lorvinix.OpcClient {
	using System;
	using System.Collections.Generic;
	using System.IO;
	using System.Linq;
	using System.Reflection;
	using System.Runtime.InteropServices;
	using Lorvinix.OpcClient.DA;

	/// <summary>
	/// A connection to one OPC DA server, named by its ProgID or its CLSID, on a host. Only this machine serves:
	/// an empty host, "localhost", "127.0.0.1" or the machine's name; any other host fails as an unreachable server.
	/// Without COM the server is a class of the program (see IOpcDaServer), looked up in the loaded assemblies and
	/// then in the program folder, and created in this process.
	/// </summary>
	public class OpcServer {
		private const int RPC_S_SERVER_UNAVAILABLE = unchecked((int)0x800706BA);
		private const int REGDB_E_CLASSNOTREG = unchecked((int)0x80040154);

		private readonly string mServerID;
		private readonly string mHostName;
		private readonly List<OpcGroup> mGroups = new List<OpcGroup>();
		private volatile IOpcDaServer mServer;

		/// <param name="pServerID">The ProgID, or the CLSID as a GUID string.</param>
		public OpcServer(string pServerID, string pHostName) {
			mServerID = pServerID;
			mHostName = pHostName;
		}

		public bool IsConnected {
			get { return mServer != null; }
		}

		/// <summary>Creates the server; throws a COMException when the host is not this machine or no class fits.</summary>
		public void Connect() {
			if (mServer != null) return;
			if (!isThisMachine(mHostName)) {
				throw new COMException("The RPC server is unavailable (host " + mHostName + ").", RPC_S_SERVER_UNAVAILABLE);
			}
			Type _type;
			lock (mScannedFiles) {
				_type = findServerType(mServerID);
			}
			if (_type == null) {
				throw new COMException("Class not registered: " + mServerID, REGDB_E_CLASSNOTREG);
			}
			mServer = (IOpcDaServer)Activator.CreateInstance(_type);
		}

		public OpcGroup AddGroup(string pName, int pUpdateRate, bool pActive) {
			if (mServer == null) throw new InvalidOperationException("The OPC server is not connected.");
			OpcGroup _group = new OpcGroup(this, pName, pUpdateRate, pActive);
			lock (mGroups) {
				mGroups.Add(_group);
			}
			return _group;
		}

		public void RemoveGroup(OpcGroup pGroup) {
			pGroup.stop();
			lock (mGroups) {
				mGroups.Remove(pGroup);
			}
		}

		/// <summary>Removes every group and releases the server.</summary>
		public void Disconnect() {
			lock (mGroups) {
				foreach (OpcGroup _group in mGroups) {
					_group.stop();
				}
				mGroups.Clear();
			}
			IOpcDaServer _server = mServer;
			mServer = null;
			(_server as IDisposable)?.Dispose();
		}

		/// <summary>The connected server; throws when there is none.</summary>
		internal IOpcDaServer getServer() {
			IOpcDaServer _server = mServer;
			if (_server == null) throw new InvalidOperationException("The OPC server is not connected.");
			return _server;
		}

		/// <summary>A call to the server failed: the connection is gone and its groups stop.</summary>
		internal void connectionLost() {
			mServer = null;
			lock (mGroups) {
				foreach (OpcGroup _group in mGroups) {
					_group.stop();
				}
			}
		}

		private static bool isThisMachine(string pHostName) {
			if (string.IsNullOrWhiteSpace(pHostName)) return true;
			string _host = pHostName.Trim();
			return string.Equals(_host, "localhost", StringComparison.OrdinalIgnoreCase)
				|| _host == "127.0.0.1"
				|| string.Equals(_host, Environment.MachineName, StringComparison.OrdinalIgnoreCase);
		}

		#region "Server lookup"

		/// <summary>Program files already looked at, so a reconnect does not load them again; a lookup runs whole under its lock.</summary>
		private static readonly HashSet<string> mScannedFiles = new HashSet<string>(StringComparer.OrdinalIgnoreCase);

		private static Type findServerType(string pServerID) {
			if (string.IsNullOrWhiteSpace(pServerID)) return null;
			string _id = pServerID.Trim();
			Guid _clsid;
			bool _byClsid = Guid.TryParse(_id, out _clsid);

			foreach (Assembly _assembly in AppDomain.CurrentDomain.GetAssemblies()) {
				Type _found = findInAssembly(_assembly, _id, _byClsid, _clsid);
				if (_found != null) return _found;
			}

			string _folder = AppDomain.CurrentDomain.BaseDirectory;
			IEnumerable<string> _files = Directory.EnumerateFiles(_folder, "*.dll").Concat(Directory.EnumerateFiles(_folder, "*.exe"));
			foreach (string _file in _files) {
				if (!mScannedFiles.Add(_file)) continue;
				Assembly _assembly;
				try {
					AssemblyName _name = AssemblyName.GetAssemblyName(_file);
					if (AppDomain.CurrentDomain.GetAssemblies().Any(p => p.FullName == _name.FullName)) continue;
					_assembly = Assembly.LoadFrom(_file);
				} catch (Exception) {
					// Not a .NET assembly, or one that can't be loaded here: no server in it.
					continue;
				}
				Type _found = findInAssembly(_assembly, _id, _byClsid, _clsid);
				if (_found != null) return _found;
			}
			return null;
		}

		/// <summary>A server class implements IOpcDaServer, so only assemblies that reference this library are searched.</summary>
		private static Type findInAssembly(Assembly pAssembly, string pID, bool pByClsid, Guid pClsid) {
			string _self = typeof(IOpcDaServer).Assembly.GetName().Name;
			Type[] _types;
			try {
				if (pAssembly.IsDynamic || !pAssembly.GetReferencedAssemblies().Any(p => p.Name == _self)) return null;
				_types = pAssembly.GetTypes();
			} catch (ReflectionTypeLoadException ex) {
				_types = ex.Types;
			} catch (Exception) {
				return null;
			}
			foreach (Type _type in _types) {
				if (_type == null || !_type.IsClass || _type.IsAbstract || !_type.IsPublic) continue;
				if (!typeof(IOpcDaServer).IsAssignableFrom(_type) || _type.GetConstructor(Type.EmptyTypes) == null) continue;
				if (pByClsid) {
					if (pClsid != Guid.Empty && _type.GUID == pClsid) return _type;
				} else {
					ProgIdAttribute _progId = (ProgIdAttribute)Attribute.GetCustomAttribute(_type, typeof(ProgIdAttribute));
					if ((_progId != null && string.Equals(_progId.Value, pID, StringComparison.OrdinalIgnoreCase))
						|| string.Equals(_type.FullName, pID, StringComparison.OrdinalIgnoreCase)) {
						return _type;
					}
				}
			}
			return null;
		}

		#endregion
	}
}

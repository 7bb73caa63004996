/*
 * Empty entity base over EntityEventBase, marked for binary, data-contract and opt-in JSON
 * serialization.
 */
namespace Lorvinix.DBProxy
{
	using System;
	using Newtonsoft.Json;
	using System.Runtime.Serialization;

	/// <summary>
	/// 扩展对象
	/// </summary>
	[Serializable()]
	[JsonObject(MemberSerialization.OptIn)]
	[DataContract]
	public	class ExtendBase:EntityEventBase
	{
		public ExtendBase()
		{
	
		}


	}
}

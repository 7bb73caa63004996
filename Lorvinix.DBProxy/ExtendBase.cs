/*
 * Empty serializable base for extensions; JSON serialization includes only members that opt in.
 */
using System;
using System.Runtime.Serialization; 
using Newtonsoft.Json;
namespace Lorvinix.DBProxy
{
	[Serializable]
	[DataContract]
    [JsonObject(MemberSerialization.OptIn) ]
	public class ExtendBase:EntityEventBase  
	{
		//请把你的扩展内容放在这个类中。 
	}

}

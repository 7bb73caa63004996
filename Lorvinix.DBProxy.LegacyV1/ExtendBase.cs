/*
 * Empty subclass of the entity event base, repeating its serialization attributes.
 */
using System;
using System.Runtime.Serialization;
using Newtonsoft.Json;

namespace Lorvinix.DBProxy
{
    [Serializable]
    [DataContract]
    [JsonObject(MemberSerialization.OptIn)]
    public class ExtendBase : EntityEventBase
    {
    }
}

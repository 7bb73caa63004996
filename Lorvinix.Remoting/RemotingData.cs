/*
 * Serializable packet holding a string type, key and value, a packet kind and a target Guid.
 */
namespace Lorvinix.Remoting
{
    [System.Serializable]
    public class RemotingData
    {
        public string mType { get; set; }
        public string mKey { get; set; }
        public string mValue { get; set; }
        public EnumRemotingPacketType mCommandType { get; set; }
        public System.Guid mTarget { set { _target = value; } get { return _target; } }
        /// <summary>
        /// Defaults to Guid.Empty until a target is set.
        /// </summary>
        System.Guid _target = System.Guid.Empty;
    }

    public enum EnumRemotingPacketType : int
    {
        command = 1,
        data = 2,
        heartbeat = 3,
        changeToServer = 4,
        /// <summary>
        /// Same value as changeToServer, so both names compare equal.
        /// </summary>
        changeToMaster = changeToServer,
        changeToSlaver = 5,
    }
}

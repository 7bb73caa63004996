using System;
using System.Text;

namespace Lorvinix.Remoting
{
    /// <summary>
    /// The packet that travels between the two partners, after the int.MaxValue marker and the
    /// length: BinaryFormatter (type 1) or XmlSerializer (type 2) writes it.
    /// </summary>
    [Serializable]
    public class ETRemotingData
    {
        public EMRemotingPacketType mTransType { get; set; }

        /// <summary>
        /// The connection the packet is for; Guid.Empty goes to every connection.
        /// </summary>
        public Guid mHostGID { get; set; }

        public string mClass { get; set; }

        public string mObjectName { get; set; }

        /// <summary>
        /// Command or data type, defined by the user.
        /// </summary>
        public int mCommandOrDataType { get; set; }

        public string mKey { get; set; }

        public byte[] mValue { get; set; }

        public string mAdditionalData { get; set; }

        /// <summary>
        /// Text as UTF-8 bytes; Nothing stays Nothing.
        /// </summary>
        public void setValue(string pValue)
        {
            mValue = pValue == null ? null : Encoding.UTF8.GetBytes(pValue);
        }

        public void setValue(DateTime pValue)
        {
            setValue(pValue.ToString("o"));
        }

        /// <summary>
        /// The text setValue(string) stored.
        /// </summary>
        public string getValueString()
        {
            return mValue == null ? null : Encoding.UTF8.GetString(mValue);
        }
    }
}

using Lorvinix.ShareModule;
using System;

namespace Lorvinix.Remoting
{
    [Serializable]
    public class ETCommCacheData 
    {
        public byte[] mBytes { get; set; }

        public DateTime mTime { get; set; }

        /// <summary>
        /// 接收端的谁接收的数据
        /// </summary>
        public Guid mGID { get; set; }

        /// <summary>
        /// 构造函数
        /// </summary>
        /// <param name="pData"></param>
        public ETCommCacheData(byte[] pData)
        {
            this.mBytes = pData;
            this.mTime = System.DateTime.Now;
        }

        /// <summary>
        /// 构造函数
        /// </summary>
        /// <param name="pData"></param>
        /// <param name="pGID"></param>
        public ETCommCacheData(byte[] pData,Guid pGID)
        {
            this.mBytes = pData;
            this.mTime = System.DateTime.Now;
            mGID = pGID; 
        }

    }//end class


}

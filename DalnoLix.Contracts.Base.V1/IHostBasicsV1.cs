using Lorvinix.Contracts.Share;

namespace DalnoLix.Contracts.Base.V1
{
    /// <summary>
    /// BusinessOject 上层调用者
    /// </summary>
    public interface IHostBasicsV1 : IHostBasics
    {
        /// <summary>
        /// 用户Name
        /// </summary>
        string mUserName { get; }
        
        /// <summary>
        /// 输出相关的信息
        /// </summary>
        /// <param name="pMessage"></param>
        /// <param name="pType"></param>
        new void addMessageAndDebugLog(string pMessage, EMMessageStatus pType);
    }
}

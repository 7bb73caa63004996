namespace Lorvinix.Remoting
{
    /// <summary>
    /// Status reports of LorvinixRemoting (eRemotingMessage) and RedundancyHandler (eStatusChanged).
    /// </summary>
    public delegate void RemotingMessageDelegate(EnumRemotingStatus pRemotingStatus, string pMessage);
}

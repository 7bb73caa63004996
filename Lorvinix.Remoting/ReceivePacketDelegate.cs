namespace Lorvinix.Remoting
{
    /// <summary>
    /// RedundancyHandler's data and command events hand on the whole packet.
    /// </summary>
    public delegate void ReceivePacketDelegate(ETRemotingData pData);
}

namespace Lorvinix.Remoting
{
    /// <summary>
    /// No member is zero, so a default-initialized status matches none of them.
    /// </summary>
    public enum EnumRemotingStatus : int
    {
        changeToMaster = 1,
        isSlaver = 2,
        searching = 3,
        changing = 4,
        error = 5,
        beginAsMaster = 6,
        resetMaster = 7,
        // Handled by DalnoLix.TankMonitor but raised by neither manager.
        mData = 8,
    }
}

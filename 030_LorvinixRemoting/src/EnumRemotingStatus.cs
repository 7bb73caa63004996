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
        // Other names of the same statuses, as 038 spells them.
        mStart = isSlaver, partnerConnected = isSlaver, eConnected = isSlaver,
        mActive = changeToMaster, remotingConnected = changeToMaster, eAssociateNoActive = changeToMaster,
        mWait = searching, mDispose = changing, mFail = error,
        // Handled by 038 but raised by neither manager.
        mData = 8,
    }
}

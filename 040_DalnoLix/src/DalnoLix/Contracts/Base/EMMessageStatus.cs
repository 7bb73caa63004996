namespace DalnoLix.Contracts.Base {
  /// <summary>
  /// none is 0, and the remaining statuses are single bits from 1 to 16.
  /// </summary>
  public enum EMMessageStatus {
    none = 0,
    common = 1 << 0,
    warning = 1 << 1,
    hasError = 1 << 2,
    success = 1 << 3,
    fail = 1 << 4,
    // Other names of the same values, as the callers spell them.
    msCritical = hasError,
    // The main window's names (status bar and toast): debug and trace messages show as common ones.
    Default = common,
    Information = common,
    Debug = common,
    Trace = common,
    mNormal = common,
    mDebugTrace = common,
    mToDebugLog = common,
    HighLight = warning,
    mWarn = warning,
    Error = hasError,
    Critical = hasError,
    mException = hasError,
    mFetalException = hasError,
    mSuccess = success,
    mFail = fail,
    mNone = none,
    mToClear = none,
  }
}

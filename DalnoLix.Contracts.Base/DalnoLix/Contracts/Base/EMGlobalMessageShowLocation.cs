namespace DalnoLix.Contracts.Base {
  /// <summary>
  /// none is 0, and the other members are bits, so several display locations can be selected
  /// together, e.g. messageBox | toastNotification = 12.
  /// </summary>
  public enum EMGlobalMessageShowLocation {
    none = 0,
    statusControl  = 1 << 0,
    statusControl2  = 1 << 1,
    messageBox = 1 << 2,
    toastNotification = 1 << 3,
    // The main window's names of its two status-bar places.
    StatusBar = statusControl,
    MainFormStatusBar = statusControl2,
    // The output module's (DalnoLix.TankMonitorFacade) names: its detail messages reach only the output form (none).
    DetailPart = none, NotCreateRecord = none, system = statusControl,
    NotificationBar = toastNotification, SystemTray = toastNotification, PopupWindow = messageBox,
    // The tank monitor's (DalnoLix.TankMonitor) names: its forms' status text, message box and tooltip.
    mStatus = statusControl,
    BlockBottomText = statusControl,
    // The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    右下方 = toastNotification,
    FeedBackArea = statusControl,
    msgBox = messageBox,
    mslSystemPrompt = statusControl,
    mMsgBox = messageBox,
    Bottom = statusControl,
    Left = statusControl,
    mContron = statusControl,
    mLocal = statusControl,
    WormLikeTooltip = toastNotification,
    eStatusBar = statusControl,
    eProgress = statusControl2,
    eMsgBox = messageBox,
    OutlookBar = statusControl2,
    PopMessage = toastNotification,
    Caption = statusControl,
    Message = statusControl,
    Progress = statusControl2,
    NextMessageProgress = statusControl2,
    mMessageList = statusControl2,
    mTaskBar = toastNotification,
    Popup = toastNotification,
    eComm = statusControl,
    eLog = statusControl,
    eMessageBox = messageBox,
    全部 = statusControl,
    mStatusBar = statusControl,
  }
}

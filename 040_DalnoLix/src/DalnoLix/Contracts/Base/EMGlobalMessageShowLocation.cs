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
  }
}

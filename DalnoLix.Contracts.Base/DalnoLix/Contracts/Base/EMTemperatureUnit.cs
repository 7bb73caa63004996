namespace DalnoLix.Contracts.Base {
using Lorvinix.Contracts.Share;
  /// <summary>
  /// Single-bit temperature units; tCelsius100 is a separate unit value, 2.
  /// </summary>
  public enum EMTemperatureUnit {
    tCelsius = 1 << 0,
    tCelsius100 = 1 << 1,
    // Other names of the same values, as the callers spell them.
    C = tCelsius,
    C100 = tCelsius100,
    Celsius = tCelsius,
  }
}

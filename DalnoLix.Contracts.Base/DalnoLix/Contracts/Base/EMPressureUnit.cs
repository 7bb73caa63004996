namespace DalnoLix.Contracts.Base {
using Lorvinix.Contracts.Share;
  /// <summary>
  /// Single-bit pressure units: Pa is 1, kPa is 2.
  /// </summary>
  public enum EMPressureUnit {
    pPa = 1 << 0,
    pKpa = 1<<1,
    // Other names of the same values, as the callers spell them.
    Pa = pPa,
    Kpa = pKpa,
  }
}

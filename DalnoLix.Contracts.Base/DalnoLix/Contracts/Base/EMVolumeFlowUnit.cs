using Lorvinix.Contracts.Share;
namespace DalnoLix.Contracts.Base {
  /// <summary>
  /// Single-member enum; fVolumeM3_h is the only defined value, 1.
  /// </summary>
  public enum EMVolumeFlowUnit {
    fVolumeM3_h = 1 << 0,
    // Other names of the same values, as the callers spell them.
    M3_h = fVolumeM3_h,
    M3h = fVolumeM3_h,
  }
}

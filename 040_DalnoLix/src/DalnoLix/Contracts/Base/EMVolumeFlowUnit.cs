using Lorvinix.Contracts.Share;
namespace DalnoLix.Contracts.Base {
  /// <summary>
  /// Single-member enum; fVolumeM3_h is the only defined value, 1.
  /// </summary>
  public enum EMVolumeFlowUnit {
    fVolumeM3_h = 1 << 0
  }
}

using Lorvinix.Contracts.Share;
namespace DalnoLix.Contracts.Base {
  /// <summary>
  /// Single-member enum; fWeightT_h is the only defined value, 1.
  /// </summary>
  public enum EMWeightFlowUnit {
    fWeightT_h = 1 << 0,
    // Other names of the same values, as the callers spell them.
    Kg_h = fWeightT_h,
  }
}

using Lorvinix.Contracts.Share;
namespace DalnoLix.Contracts.Base
{
  /// <summary>
  /// Single-member enum; fLevelMM_h is the only defined value, 1.
  /// </summary>
  public enum EMLevelFlowUnit
  {
		fLevelMM_h = 1 << 0,
		// Other names of the same values, as the callers spell them.
		MM_S = fLevelMM_h,
	}
}

using Lorvinix.Contracts.Share;
namespace DalnoLix.Contracts.Base {
/// <summary>
/// Single-member enum; vcf is the only defined value, 1.
/// </summary>
public enum EMVCF {
    vcf = 1<<0,
    // Other names of the same values, as the callers spell them.
    NO_UNIT = vcf,
  }
}

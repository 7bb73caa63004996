using Lorvinix.Contracts.Share;
namespace DalnoLix.Contracts.Base {
/// <summary>
/// Single-member enum; one is the only defined value, 1.
/// </summary>
public enum EMHeatCoefficient {
    one = 1<<0,
    // Other names of the same values, as the callers spell them.
    MJ_kg = one,
  }
}

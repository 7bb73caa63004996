namespace DalnoLix.Contracts.Base {
/// <summary>
/// Single-member flag enum; dcf is the only defined value, 1.
/// </summary>
public enum EMDCF {
    dcf = 1<<0,
    // Other names of the same values, as the callers spell them.
    NO_UNIT = dcf,
  }
}

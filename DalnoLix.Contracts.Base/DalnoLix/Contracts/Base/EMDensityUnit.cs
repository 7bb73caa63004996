using Lorvinix.Contracts.Share;
namespace DalnoLix.Contracts.Base {
/// <summary>
/// Single-bit values for the two density units; as flags they can be combined.
/// </summary>
public enum EMDensityUnit {
    dkg_m3 = 1 << 0,
    dt_m3 = 1 << 1,
    // Other names of the same values, as the callers spell them.
    Kgm3 = dkg_m3,
    tm3 = dt_m3,
    Kg_m3 = dkg_m3,
    // The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    eGPerCM3 = dt_m3,
  }
}

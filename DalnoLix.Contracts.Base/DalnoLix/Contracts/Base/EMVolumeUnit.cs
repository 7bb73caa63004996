/*
 * Volume units start at bit 1, so no member has the value 1. The aliases repeat the descriptions
 * of the value they share.
 */
using Lorvinix.Contracts.Share;
namespace DalnoLix.Contracts.Base {
  public enum EMVolumeUnit {
    [LangueDescriptionAttribute("升")]
    [LangueDescription("en", "L")]
    vL = 1 << 1,
    [LangueDescriptionAttribute("立方")]
    [LangueDescription("en", "M3")]
    vM3 = 1 << 2,
    [LangueDescriptionAttribute("加仑")]
    [LangueDescription("en", "Gallon")]
    vGallon = 1 << 3,
    // Other names of the same values, as the callers spell them.
    [LangueDescriptionAttribute("升")]
    [LangueDescription("en", "L")]
    Lt = vL,
    [LangueDescriptionAttribute("立方")]
    [LangueDescription("en", "M3")]
    Ukg = vM3,
    [LangueDescriptionAttribute("立方")]
    [LangueDescription("en", "M3")]
    M3 = vM3,
    /// <summary>
    /// M3f is vGallon (8), not vM3 (4), and it carries the gallon descriptions.
    /// </summary>
    [LangueDescriptionAttribute("加仑")]
    [LangueDescription("en", "Gallon")]
    M3f = vGallon,
  }
}

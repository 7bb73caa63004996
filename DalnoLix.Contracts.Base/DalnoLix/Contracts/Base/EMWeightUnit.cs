/*
 * Weight units with display text; the values jump from weTon at 1 to weKg at 16, so no member has
 * 2, 4 or 8.
 */
using Lorvinix.Contracts.Share;

namespace DalnoLix.Contracts.Base {
  public enum EMWeightUnit {
    [LangueDescriptionAttribute("吨")]
    [LangueDescription("en","T")]
    weTon = 1 << 0,
    [LangueDescriptionAttribute("千克")]
    [LangueDescription("en", "KG")]
    weKg = 1 << 4,
    [LangueDescriptionAttribute("克")]
    [LangueDescription("en", "G")]
    weGram = 1 << 5,
    [LangueDescriptionAttribute("磅")]
    [LangueDescription("en", "P")]
    wePound = 1 << 6
  }
}

/*
 * Names eight single-bit data actions, each tagged with a display description, plus aliases; the
 * values are distinct powers of two, so several actions can be combined in one field.
 */
using Lorvinix.Contracts.Share;
namespace DalnoLix.Contracts.Base {
public enum EMDataAction {
  [LangueDescriptionAttribute("Action A")]
  actionA = 1 << 0,
  [LangueDescriptionAttribute("Action B")]
  actionB = 1 << 1,
  [LangueDescriptionAttribute("Action C")]
  actionC = 1 << 2,
  [LangueDescriptionAttribute("Action D")]
  actionD = 1 << 3,
  [LangueDescriptionAttribute("Action E")]
  actionE = 1 << 4,
  [LangueDescriptionAttribute("Action F")]
  actionF = 1 << 5,
  [LangueDescriptionAttribute("Action G")]
  actionG = 1 << 6,
  [LangueDescriptionAttribute("Action H")]
  actionH = 1 << 7,
  // Other names of the same values, as the callers spell them.
  daNothing = 0,
  /// <summary>
  /// daAction shares actionA's value 1, so turning 1 back into text may give either name.
  /// </summary>
  [LangueDescriptionAttribute("Action A")]
  daAction = actionA,
}
}

/*
 * Three length units, each a distinct single-bit value: 1, 2 and 4.
 */
using Lorvinix.Contracts.Share;
namespace DalnoLix.Contracts.Base {
  public enum EMLengthUnit {
    lMeter = 1 << 0,
    lMM = 1 << 1,
    lCM = 1 << 2
  }
}

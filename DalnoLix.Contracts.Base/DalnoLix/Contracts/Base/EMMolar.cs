/*
 * Molar mass units; the only member, m_g, has the value 1.
 */
using Lorvinix.Contracts.Share;

namespace DalnoLix.Contracts.Base {
  public enum EMMolar {
    m_g = 1 << 0
  }
}

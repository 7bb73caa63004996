/*
 * Declares an empty internal class with no members and no state.
 */
using Lorvinix.Contracts.Share;
namespace DalnoLix.Contracts.Base {
  internal class EMAlertDefind
  {
  }
}

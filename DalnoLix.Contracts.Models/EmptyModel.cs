/*
 * Declares an internal class with no members, state or behavior.
 */
namespace DalnoLix.Contracts.Models
{
    class EmptyModel
    {
    }
}

/*
 * Kinds of condition items, each valued as a distinct power of two.
 */
namespace Lorvinix.DBProxy
{
    public enum ConditionParameterType
    {
        Condition = 2,
        Bracket = 4,
        Logic = 8,
        DBFunction = 16
    }
}

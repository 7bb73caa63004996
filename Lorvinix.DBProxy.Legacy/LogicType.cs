/*
 * Logical connectors And and Or, plus none, valued as powers of two.
 */
namespace Lorvinix.DBProxy
{
	public enum LogicType
    {
        And = 1,
        Or = 2,
        none = 4
    }
}

/*
 * Declares a public class with no fields, properties or methods.
 */
namespace Lorvinix.Contracts.Share.V1
{
    public class EmptyContractMarker
    {
    }
}

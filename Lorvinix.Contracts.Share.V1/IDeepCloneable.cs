/*
 * Declares a generic interface with one parameterless method that returns a value of type T.
 */
namespace Lorvinix.Contracts.Share.V1
{
    public interface IDeepCloneable<T>
    {
        T deepClone();
    }
}

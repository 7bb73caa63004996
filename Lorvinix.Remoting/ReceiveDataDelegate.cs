/*
 * Callback signature taking a data type, key and value as strings.
 */
namespace Lorvinix.Remoting
{
    public delegate void ReceiveDataDelegate(string pDataType, string pKey, string pValue);
}

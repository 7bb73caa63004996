/*
 * Looks up a property by name as a string, object or bool, and each lookup takes an optional
 * default value.
 */
namespace DalnoLix.Contracts.Base
{
    public interface IGlobalProperty
    {
        string getStringPropertyByName(string pName, string pDefaultValue = "");

        object getObjectPropertyByName(string pName, object pDefaultValue = null);

        bool getBooleanPropertyByName(string pName, bool pDefaultValue = false);
    }
}

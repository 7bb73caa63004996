/*
 * Empty class with only a parameterless constructor and no members.
 */
using Lorvinix.Contracts.DBProxy.V1;

namespace Lorvinix.DBProxy.DBArmor.SuperField
{
    public class RefDBFieldAttribute 
    {
        public RefDBFieldAttribute()
        {

        }
    }
}

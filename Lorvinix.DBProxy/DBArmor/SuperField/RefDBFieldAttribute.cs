/*
 * Declares RefDBFieldAttribute, which holds no state and has only an empty constructor.
 */
namespace Lorvinix.DBProxy.DBArmor.SuperField
{
    public class RefDBFieldAttribute
    {
        public RefDBFieldAttribute()
        {

        }
    }
}

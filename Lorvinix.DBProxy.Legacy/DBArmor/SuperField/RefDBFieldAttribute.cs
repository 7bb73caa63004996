/*
 * A class that holds only an empty parameterless constructor and no state.
 */
namespace Lorvinix.DBProxy.DBArmor.SuperField
{
	public  class RefDBFieldAttribute
	{
		public RefDBFieldAttribute()
		{
		}
	}
}

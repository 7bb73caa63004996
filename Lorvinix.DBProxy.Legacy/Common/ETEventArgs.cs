/*
 * Event arguments that carry one EntityBase-derived entity in the public mEntity field.
 */
using Lorvinix.DBProxy.DBArmor;

namespace Lorvinix.DBProxy.Common
{
    public class ETEventArgs<T>: System.EventArgs where T:EntityBase
	{
		public T mEntity;
		public ETEventArgs(T pEntity)
		{
			this.mEntity = pEntity;
		}
	}
}

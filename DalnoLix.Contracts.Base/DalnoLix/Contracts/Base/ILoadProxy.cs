using Lorvinix.Contracts.Share;
using System.Collections.Generic;

namespace DalnoLix.Contracts.Base
{
    /// <summary>
    /// Loads StatusEnum option lists for display.
    /// </summary>
    public interface ILoadProxy
    {
        /// <summary>
        /// Loads the state list.
        /// </summary>
        /// <returns></returns>
        IList<IValueObject<StatusEnum>> loadBaseStateList(bool pAddEmpty, string pEmptyName);

        /// <summary>
        /// Loads the state list.
        /// </summary>
        /// <returns></returns>
        IList<IValueObject<StatusEnum>> loadStateList(bool pAddEmpty, string pEmptyName);
    }
}

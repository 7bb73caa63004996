using Lorvinix.Contracts.Share;
using System;
using System.Windows.Forms;

namespace DalnoLix.Contracts.Base
{
    /// <summary>
    /// Define option master which manages the option items.
    /// </summary>
    public interface IOptionMaster
    {
        /// <summary>
        /// Adds the type of the option item.
        /// </summary>
        /// <param name="pItemType">Type of the p item.</param>
        /// <returns></returns>
        ISuccessFailResult addOptionItemType(Type pItemType);

        /// <summary>
        /// Initializes this instance.
        /// </summary>
        /// <returns></returns>
        ISuccessFailResult init();

        /// <summary>
        /// Starts this instance.
        /// </summary>
        /// <returns></returns>
        ISuccessFailResult start();

        /// <summary>
        /// Shows the help.
        /// </summary>
        /// <param name="pMessage">The p message.</param>
        /// <param name="pMsgType">Type of the p MSG.</param>
        /// <param name="pAutoCloseSecond">The p auto close second.</param>
        void showHelp(string pMessage, EMMessageStatus pMsgType, int pAutoCloseSecond = 0);
    }
}

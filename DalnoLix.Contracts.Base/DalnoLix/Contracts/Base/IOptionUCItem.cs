using System;
using Lorvinix.Contracts.Share;
using System.Windows.Forms;

namespace DalnoLix.Contracts.Base
{
    /// <summary>
    /// Define the interface which option item must realize.
    /// <remarks>
    /// OptionItem operated by option master which manage others option item's lifetime.
    /// </remarks>
    /// </summary>
    public interface IOptionUCItem
    {
        #region Events

        /// <summary>
        /// Raised when the option page's content changes.
        /// </summary>
        event System.EventHandler eChanged;

        /// <summary>
        /// Raises eChanged.
        /// </summary>
        void onChanged(EventArgs e);

        /// <summary>
        /// Raised after the option page's data has been saved.
        /// </summary>
        event System.EventHandler eSaved;

        /// <summary>
        /// Raises eSaved.
        /// </summary>
        void onSaved(EventArgs e);

        #endregion
        #region mMethods

        /// <summary>
        /// 设定项目初始化
        /// </summary>
        /// <param name="pMaster">设定项目主管理器</param>
        /// <returns></returns>
        ISuccessFailResult<UserControl> init(IOptionMaster pMaster);

        #endregion

        #region mFields

        /// <summary>
        /// Unique name of the option item.
        /// </summary>
        string mName
        {
            // Read-only; the item supplies its own name.
            get;
        }

        /// <summary>
        /// Title shown for this option item.
        /// </summary>
        string mTitle
        {
            // Read-only.
            get;
        }

        /// <summary>
        /// Key of the group this item is listed under.
        /// </summary>
        string mGroup
        {
            // Read-only.
            get;
        }

        /// <summary>
        /// Display title of the group.
        /// </summary>
        string mGroupTitle
        {
            // Read-only.
            get;
        }

        /// <summary>
        /// Right key governing access to the group.
        /// </summary>
        string mGroupRightKey
        {
            // Read-only.
            get;
        }

        /// <summary>
        /// Key of the image shown for this item.
        /// </summary>
        string mImgKey
        {
            // Read-only.
            get;
        }

        /// <summary>
        /// Right key governing access to this item.
        /// </summary>
        string mRightKey
        {
            // Read-only.
            get;
        }
        /// <summary>
        /// 应用回调函数
        /// </summary>
        Func<ISuccessFailResult> mApplyHandler
        {
            // May be invoked by the master when the user applies changes.
            get;
        }
        /// <summary>
        /// 应用并返回回调函数
        /// </summary>
        Func<ISuccessFailResult> mOKHandler
        {
            // Invoked when the user confirms and closes with OK.
            get;
        }

        /// <summary>
        /// 期望宽度
        /// </summary>
        int mDesiredWidth
        {
            // Width the item would like to be given, in the layout's units.
            get;
        }

        /// <summary>
        /// 默认的级别
        /// </summary>
        int mDefaultLevel
        {
            // Default level of the item, supplied by the implementer.
            get; 
        }

        #endregion

        #region mMethods
        /// <summary>
        /// 开始
        /// </summary>
        /// <returns></returns>
        ISuccessFailResult start();


        /// <summary>
        /// Checks the ready.
        /// </summary>
        /// <returns></returns>
        IYesNoResult checkReady();
        /// <summary>
        /// Saves the data.
        /// </summary>
        /// <returns></returns>
        ISuccessFailResult saveData();

        /// <summary>
        /// Closings this instance.
        /// </summary>
        /// <returns></returns>
        IOKCancelResult closing();

        /// <summary>
        /// Closes this instance.
        /// </summary>
        /// <returns></returns>
        ISuccessFailResult close();

        /// <summary>
        /// Shows the help.
        /// </summary>
        /// <param name="pMessage">Info.</param>
        /// <param name="pMsgType">Type of the p MSG.</param>
        /// <param name="pAutoCloseSecond">The auto close second.</param>
        void showHelp(string pMessage, EMMessageStatus pMsgType, int pAutoCloseSecond = 0);
        #endregion
    }
}

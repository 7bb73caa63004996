/*
 * Declares two contracts with no behavior of their own: an entity with DataRowState-based row
 * tracking, edit sessions that may lock, change commit, rollback and copy-to-original, keys, text
 * and JSON round-tripping, and a side store of typed values addressed by string keys. The member
 * comments pair beginEdit with endEdit or cancelEdit.
 */
using System;
using System.Transactions;
using System.Data;

namespace Lorvinix.Contracts.DBProxy
{
    public interface IEntityBase
    {
        #region 变量属性与方法
        bool mChanged { get; }
        Guid mGID { get; set; }
        bool mInEditMode { get; }
        object mLock { get; }
        int mRowCount { get; set; }
        int mRowIndex { get; set; }
        /// <summary>
        /// Uses System.Data.DataRowState, so the possible states are Added, Deleted, Detached,
        /// Modified and Unchanged.
        /// </summary>
        DataRowState mRowState { get; set; }
        object mSyncRoot { get; }
        bool submitRequird { get; }
        #endregion 变量属性与方法

        #region 自动状态相关方法

        void autoChangeRowState();

        void autoChangeRowStateInEdit();

        void autoSetChanged();

        void autoSetChangedInEdit();

        void beginEdit();

        /// <summary>
        /// 进入编辑模式时是否加锁，以防出现逻辑错误、同时编辑同一个对象
        /// </summary>
        void beginEdit(bool pLock);


        /// <summary>
        /// 跳出编辑状态，不进行编辑状态下变量改变属性的自动设置
        /// </summary>
        void cancelEdit(bool pRaiseEndEditEeent = false);

        object Clone();

        void commitChanged(bool pSyncOriginal);

        void copyToOriginal();

        #endregion 自动状态相关方法

        #region Json相关方法

        object deserializeJSON(string pContent);

        /// <summary>
        /// The new() constraint lets implementations construct T directly, so types without a
        /// public parameterless constructor cannot be used.
        /// </summary>
        T deserializeJSON<T>(string pContent)
            where T : new();

        string serializeJSON();

        string serializeJSON(object pObject);

        string serializeJSON<T>(T pObject)
            where T : new();

        #endregion Json相关方法

        /// <summary>
        /// 结束编辑模式  进入编辑模式后，变量改变自动设置RowState属性
        /// </summary>
        void endEdit(bool pAutoSetChanged = true);

        void endEditAndRaiseValueChanged(bool pAutoSetChanged = true);

        #region 获取属性状态相关方法

        string getKey();

        string getText();

        void rollbackChanged();


        #endregion 获取属性状态相关方法

        #region 数据状态及相关方法

        void setDelete();

        void setDetached();

        void setInsert(bool pForce);

        /// <summary>
        /// The default for pForce is true here, unlike setInsert, which has no default.
        /// </summary>
        void setInsertNotEvent(bool pForce = true);

        void setUnchanged();

        /// <summary>
        /// A call to setUnchanged() with no arguments binds to the parameterless overload, since C#
        /// prefers candidates that need no omitted optional arguments; pass pForce explicitly to
        /// reach this one.
        /// </summary>
        void setUnchanged(bool pForce = true);

        void setUnchanged(bool pSyncOriginal, bool pForce = true);

        void setUpdate(bool pForce = true);

        /// <summary>
        /// The default for pForce is false here but true for setUpdate.
        /// </summary>
        void setUpdateNotEvent(bool pForce = false);

        #endregion 数据状态及相关方法
    }

    public interface IEntityOuterExtend
    {
        #region 扩展变量值

        void raiseEventOutExtendChange(string pArg);

        void setOuterValue(string pKey, bool pValue);

        void setOuterValue(string pKey, int pValue);

        void setOuterValue(string pKey, double pValue);

        void setOuterValue(string pKey, decimal pValue);

        void setOuterValue(string pKey, string pValue);

        /// <summary>
        /// The overload is picked by the default value's static type: getOuterValue("k", 0) uses
        /// the int version, 0m the decimal one and 0.0 the double one.
        /// </summary>
        double getOuterValue(string pKey, double pDefualtValue);

        decimal getOuterValue(string pKey, decimal pDefualtValue);

        int getOuterValue(string pKey, int pDefualtValue);

        bool getOuterValue(string pKey, bool pDefualtValue);

        string getOuterValue(string pKey, string pDefualtValue);

        string getOuterValue(string pKey);



        /// <summary>
        /// Nullable return types let these report no value, which the defaulted getOuterValue
        /// overloads cannot.
        /// </summary>
        bool? getOuterBoolValue(string pKey);

        int? getOuterIntValue(string pKey);

        decimal? getOuterDecimalValue(string pKey);

        double? getOuterDoubleValue(string pKey);

        bool haveOuterKey(string pKey);

        #endregion 扩展变量
    }
}

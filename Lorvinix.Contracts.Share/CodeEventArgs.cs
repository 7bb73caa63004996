/*
 * Event data classes: a one-value argument with a processed flag, and a two-value argument that
 * also implements ITwoValue so it can be passed where that interface is expected.
 */
using System;

namespace Lorvinix.Contracts.Share
{
    #region Event Delegate Define

    #region Event Args

    public class OneTEventArgs<T> : EventArgs
    {
        /// <summary>
        /// 参数1
        /// </summary>
        public T m;
        /// <summary>
        /// Starts false on every new instance; nothing in this class sets it.
        /// </summary>
        public bool mProcessed = false;

        public OneTEventArgs(T p)
        {
            m = p;
        }
    }
    /// <summary>
    /// 具有两个独立的值得事件数据类
    /// </summary>
    public class TwoEventArgs<T1, T2> : EventArgs, ITwoValue<T1, T2>
    {
        /// <summary>
        /// 值1属性
        /// </summary>
        public T1 m1
        {
            // m1 is only another name for mValue1, and m2 for mValue2, so writing through either
            // name changes what both return.
            get { return mValue1; }
            set { mValue1 = value; }
        }

        /// <summary>
        /// 值2属性
        /// </summary>
        public T2 m2
        {
            get { return mValue2; }
            set { mValue2 = value; }
        }
        /// <summary>
        /// 值1属性
        /// </summary>
        public T1 mValue1 { set; get; }
        /// <summary>
        /// 值2属性
        /// </summary>
        public T2 mValue2 { set; get; }

        public TwoEventArgs(T1 pValue1, T2 pValue2)
        {
            mValue1 = pValue1;
            mValue2 = pValue2;
        }
    }


  


    internal class EnumDefind
    {
    }

    #endregion
    #endregion
}

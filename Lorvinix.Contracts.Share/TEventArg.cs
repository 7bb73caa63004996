/*
 * Generic event arguments holding one or two payload values, each with a processed flag that
 * starts false.
 */
using System;

namespace Lorvinix.Contracts.Share
{
    public class TEventArg<T> : EventArgs
    {
        public T mArg;
        public bool mProcessed = false;

        /// <summary>
        /// Every read of empty builds a new instance whose payload is the type's default, so no
        /// shared object is handed out and changing one does not affect later reads.
        /// </summary>
        public static TEventArg<T> empty { get { return new TEventArg<T>(); } }

        public TEventArg() { }

        public TEventArg(T p)
        {
            mArg = p;
        }
    }
    public class TEventArg<T1, T2> : EventArgs
    {
        /// <summary>
        /// 第一个参数
        /// </summary>
        public T1 mArg1;
        /// <summary>
        /// 第二个参数
        /// </summary>
        public T2 mArg2;
        public bool mProcessed = false;


        public static TEventArg<T1, T2> empty { get { return new TEventArg<T1, T2>(); } }
        public TEventArg() { }

        public TEventArg(T1 p1, T2 p2)
        {
            mArg1 = p1;
            mArg2 = p2;
        }
    }
}

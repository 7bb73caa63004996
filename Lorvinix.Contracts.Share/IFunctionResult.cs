/*
 * Declares a contract for an outcome object carrying a result, status and value of caller-chosen
 * types, plus a time, a message, an exception, keyed extras, typed custom data and a callback.
 */
using System;
using System.Threading;

namespace Lorvinix.Contracts.Share
{
    public interface IFunctionResult<TResult, TStatus, TValue>
    {
        IFunctionResult<TResult, TStatus, TValue> getSelf();

        TResult mResult { get; set; }

        TStatus mStatus { get; set; }

        TValue mValue { get; set; }

        DateTime mTime { get; set; }

        string mInfo { get; set; }

        Exception mException { get; set; }

        void addExtend(string pKey, Object pValue);

        Object getExtend(string pKey, Object pDefault = null);

        string getExceptionInfo();

        string getInfoWithException();

        void setCustomData<TCustom>(TCustom pCustomData);

        TCustom getCustomData<TCustom>();

        bool mMsgShowed { get; set; }

        /// <summary>
        /// ParameterizedThreadStart is a delegate taking one object argument and returning nothing.
        /// </summary>
        ParameterizedThreadStart mCallBack { get; set; }
    }
}

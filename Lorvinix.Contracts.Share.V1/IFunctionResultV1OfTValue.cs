using System;

namespace Lorvinix.Contracts.Share.V1
{
    /// <summary>
    /// Adds Value to it.
    /// </summary>
    public interface IFunctionResultV1<TValue> : IFunctionResultV1, IFunctionResult, IDisposable, IFunctionResult<TValue>
    {
        /// <summary>
        /// Makes a copy from this instance into given instance.
        /// </summary>
        void copyToWithValueV1<TValue2>(IFunctionResultV1<TValue2> pToResult);

        /// <summary>
        /// Sets State and Value and Returns this.
        /// </summary>
        IFunctionResultV1<TValue> setTrue(TValue pValue);

        /// <summary>
        /// Sets Value and Returns this.
        /// </summary>
        IFunctionResultV1<TValue> setValue(TValue pValue);

        /// <summary>
        /// Set Time to Now.
        /// </summary>
        IFunctionResultV1<TValue> setTimeNow();

        /// <summary>
        /// Sets given time to Time.
        /// </summary>
        IFunctionResultV1<TValue> setTime(DateTime pTime);
    }
}

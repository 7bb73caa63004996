using System;

namespace Lorvinix.Contracts.Share.V1
{
    /// <summary>
    /// Wraps the result of a function execution, containing result state and optional message.
    /// <para>
    /// Includes utility methods for setting state.
    /// </para>
    /// </summary>
    public interface IFunctionResultV1 : IFunctionResult, IDisposable
    {
        /// <summary>
        /// Copies from this instance into pToResult.
        /// </summary>
        void copyToV1(IFunctionResultV1 pToResult);

        /// <summary>
        /// Sets state to False and Returns itself.
        /// </summary>
        IFunctionResultV1 setFalse();

        /// <summary>
        /// Takes pInfo as the optional message.
        /// </summary>
        IFunctionResultV1 setFalse(string pInfo);

        /// <summary>
        /// Sets state to True and Returns itself.
        /// </summary>
        IFunctionResultV1 setTrue();

        /// <summary>
        /// The third state: the operation returned nothing, neither true nor false.
        /// </summary>
        IFunctionResultV1 setNothing();

        IFunctionResultV1 setNothing(string pInfo);
    }
}

using Lorvinix.ShareModule;

namespace Lorvinix.ExcelModule
{
    /// <summary>
    /// The plain result of a function: outcome, status, value, info and exception, as toExcel2 returns it.
    /// </summary>
    public class FunctionResult<TResult, TStatus, TValue> : FunctionResultBase<TResult, TStatus, TValue>
    {
        /// <summary>
        /// The outcome read as an EMHandleResult (the result type of toExcel2) and turned into a success or
        /// fail result the way HandleResult does; the info and the exception are carried over.
        /// </summary>
        public SuccessFailResult toSuccessFailResult()
        {
            SuccessFailResult vResult = new HandleResult((EMHandleResult)(object)mResult, mInfo).toSuccessFailResult();
            vResult.mException = mException;
            return vResult;
        }
    }
}

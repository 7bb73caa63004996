/*
 * Exception that carries a function result expected to be false. mInfo becomes the message,
 * mException the inner exception, and mResult keeps the result.
 */
using Lorvinix.Contracts.Share;
using Lorvinix.Contracts.Share.V1;
using System;

namespace Lorvinix.ShareModule
{
    public class FalseResultException : Exception
    {
        public IFunctionResultV1 mResult;

        public FalseResultException(IFunctionResultV1 pFalseResult)
            : base(pFalseResult.mInfo, pFalseResult.mException)
        {
            // The check runs only in debug builds.
            System.Diagnostics.Debug.Assert(pFalseResult.isFalse(), "pFalseResult != false result");

            mResult = pFalseResult;
        }
    }
}

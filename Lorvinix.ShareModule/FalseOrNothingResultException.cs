/*
 * Wraps a function result that should be false or nothing in an exception. The result's mInfo
 * becomes the message, its mException becomes the inner exception, and mResult keeps the result.
 */
using Lorvinix.Contracts.Share;
using Lorvinix.Contracts.Share.V1;
using System;

namespace Lorvinix.ShareModule
{
    public class FalseOrNothingResultException : Exception
    {
        public IFunctionResultV1 mResult;

        public FalseOrNothingResultException(IFunctionResultV1 pFalseOrNothingResult)
            : base(pFalseOrNothingResult.mInfo, pFalseOrNothingResult.mException)
        {
            // Debug.Assert only checks in debug builds, so release builds accept any result.
            System.Diagnostics.Debug.Assert(pFalseOrNothingResult.isFalseOrNothing(), "pFalseResult != false result");

            mResult = pFalseOrNothingResult;
        }
    }
}

/*
 * Exception that carries a function result expected to be true or nothing. The result's mInfo
 * becomes the message, its mException becomes the inner exception, and mResult keeps the result.
 */
using Lorvinix.Contracts.Share;
using Lorvinix.Contracts.Share.V1;
using System;

namespace Lorvinix.ShareModule
{
    public class TrueOrNothingResultException : Exception
    {
        public IFunctionResultV1 mResult;

        public TrueOrNothingResultException(IFunctionResultV1 pTrueOrNothingResult)
            : base(pTrueOrNothingResult.mInfo, pTrueOrNothingResult.mException)
        {
            // Only debug builds check the assertion.
            System.Diagnostics.Debug.Assert(pTrueOrNothingResult.isTrueOrNothing(), "pTrueOrNothingResult != true or nothing result");

            mResult = pTrueOrNothingResult;
        }
    }
}

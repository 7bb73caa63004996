/*
 * Exception that carries a function result expected to be nothing. The result's mInfo becomes the
 * message, its mException the inner exception, and mResult keeps the result.
 */
using Lorvinix.Contracts.Share;
using Lorvinix.Contracts.Share.V1;
using System;

namespace Lorvinix.ShareModule
{
    public class NothingResultException : Exception
    {
        public IFunctionResultV1 mResult;

        public NothingResultException(IFunctionResultV1 pNothingResult)
            : base(pNothingResult.mInfo, pNothingResult.mException)
        {
            // Checked only in debug builds.
            System.Diagnostics.Debug.Assert(pNothingResult.isNothing(), "pNothingResult != nothing result");

            mResult = pNothingResult;
        }
    }
}

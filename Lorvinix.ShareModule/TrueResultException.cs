/*
 * Exception that carries a function result expected to be true. mInfo becomes the message,
 * mException the inner exception, and mResult keeps the result.
 */
using Lorvinix.Contracts.Share;
using Lorvinix.Contracts.Share.V1;
using System;

namespace Lorvinix.ShareModule
{
    public class TrueResultException : Exception
    {
        public IFunctionResultV1 mResult;

        public TrueResultException(IFunctionResultV1 pTrueResult)
            : base(pTrueResult.mInfo, pTrueResult.mException)
        {
            // The check runs only in debug builds.
            System.Diagnostics.Debug.Assert(pTrueResult.isTrue(), "pTrueResult != true result");

            mResult = pTrueResult;
        }
    }
}

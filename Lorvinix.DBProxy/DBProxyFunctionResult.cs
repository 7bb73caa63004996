/*
 * Result type for database-proxy calls that extends SuccessFailResult with the SQL text of the
 * call. Factory methods create success, fail and do-nothing results. Two static properties hand
 * out shared empty do-nothing and fail instances. An internal class JoinDefind is also defined,
 * with only an empty constructor.
 */
using System;
using Lorvinix.ShareModule; 


namespace Lorvinix.DBProxy
{
    public class DBProxyFunctionResult<T> : SuccessFailResult<T>
    {



        /// <summary>
        /// Static fields in a generic class are separate for each T, so every closed type has its
        /// own shared instances.
        /// </summary>
        private static DBProxyFunctionResult<T> _DoNothingResult = new DBProxyFunctionResult<T>(EMSuccessFail.resultDoNothing, string.Empty);
        public static DBProxyFunctionResult<T> mDoNothingResult
        {
            get
            {
                // Because the instance is shared, any info a caller wrote into it is discarded by
                // swapping in a fresh empty result before it is handed out.
                if (!string.IsNullOrEmpty(_DoNothingResult.mInfo))
                {
                    _DoNothingResult = new DBProxyFunctionResult<T>(EMSuccessFail.resultDoNothing, string.Empty);
                }
                return _DoNothingResult;
            }
        }


        /// <summary>
        /// Used for failures: the SQL text and the exception are stored alongside the result code.
        /// </summary>
        public DBProxyFunctionResult(EMSuccessFail pResult, string pInfo, Exception pException, string pSql)
            : base(pResult , pInfo )
        {
            mSql = pSql;
            base.mException = pException;
            // The info is kept as given; SqlAgent puts the exception's message into pInfo itself,
            // cut to 500 characters.
        }

        public DBProxyFunctionResult(EMSuccessFail pResult, string pInfo)
            : base(pResult,pInfo)
        {

        }
        public DBProxyFunctionResult(EMSuccessFail pResult, T pValue)
            : base(pResult, pValue)
        { }

        public static DBProxyFunctionResult<T> createDoNothingResult(string pInfo)
        {
            return new DBProxyFunctionResult<T>(EMSuccessFail.resultDoNothing, pInfo);
        }

        public static DBProxyFunctionResult<T> createFailResult(string pInfo, Exception pException,string pSql)
        {
            return new DBProxyFunctionResult<T>(EMSuccessFail.resultFail, pInfo, pException,pSql);
        }

        public static DBProxyFunctionResult<T> createSuccessResult(T pValue)
        {
            return new DBProxyFunctionResult<T>(EMSuccessFail.resultSuccess, pValue);
        }

        private static DBProxyFunctionResult<T> _FailResult = new DBProxyFunctionResult<T>(EMSuccessFail.resultFail, string.Empty);
        public static DBProxyFunctionResult<T> mFailResult
        {
            get
            {
                if (!string.IsNullOrEmpty(_FailResult.mInfo))
                {
                    _FailResult = new DBProxyFunctionResult<T>(EMSuccessFail.resultFail, string.Empty);
                }
                return _FailResult;
            }
        }
        public string mSql { get; set; }

    }

    internal class JoinDefind
    {
        public JoinDefind()
        {

        }

    }
}

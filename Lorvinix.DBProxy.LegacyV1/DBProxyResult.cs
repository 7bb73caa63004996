/*
 * Extends SuccessFailResult with the SQL text behind an outcome, plus factory methods for success,
 * failure and do-nothing results. A failure built from a DBProxyException picks up that
 * exception's SQL, both in mSql and as an "SQL" extend entry. Two shared instances for each T, one
 * for do-nothing and one for a bare failure, are handed out by properties. Each property replaces
 * its instance whenever its mInfo has been set, so callers always see one with empty info.
 */
using System;

using Lorvinix.ShareModule;
using Lorvinix.Contracts.Share;

namespace Lorvinix.DBProxy
{
    #region Operation result description class
    /// <summary>
    /// The operation execution result description class,
    /// </summary>
    public class DBProxyResult<T> : SuccessFailResult<T>
    {
        public string mSql { get; set; }


        /// <summary>
        /// Used by createFail to attach both the exception and the SQL statement that failed.
        /// </summary>
        public DBProxyResult(EMSuccessFail pResult, string pInfo, Exception pException, string pSql)
            : base(pResult, pInfo)
        {
            this.mSql = pSql;
            this.mException = pException;
            pInfo = pInfo + "\r\n" + mException?.Message;
        }
        public DBProxyResult(EMSuccessFail pResult, string pInfo)
            : base(pResult, pInfo)
        {
        }

        public DBProxyResult(EMSuccessFail pResult, T pValue)
            : base(pResult, pValue)
        {

        }


        #region internal static result
        /// <summary>
        /// Indicates that there is no execution object,
        /// </summary>
        public static DBProxyResult<T> mDoNothingResult
        {
            get
            {
                // This instance is shared by every caller for this T. If a caller wrote info into
                // it, a fresh empty one replaces it before it is returned.
                if (!string.IsNullOrEmpty(DBProxyResult<T>._DoNothingResult.mInfo))
                {

                    DBProxyResult<T>._DoNothingResult = new DBProxyResult<T>(EMSuccessFail.resultDoNothing, string.Empty);
                }
                return DBProxyResult<T>._DoNothingResult;
            }
        }
        private static DBProxyResult<T> _DoNothingResult = new DBProxyResult<T>(EMSuccessFail.resultDoNothing, string.Empty);

        public static DBProxyResult<T> createDoNothing(string pInfo)
        {
            return new DBProxyResult<T>(EMSuccessFail.resultDoNothing, pInfo);
        }
        /// <summary>
        /// Indicate failure and the specified description statement
        /// </summary>
        public static DBProxyResult<T> createFail(string pInfo, Exception pException, string pSql)
        {
            DBProxyResult<T> result = new DBProxyResult<T>(EMSuccessFail.resultFail, pInfo, pException, pSql);

            return result;
        }

        public static DBProxyResult<T> createExceptionFail(Exception pException)
        {
            return createExceptionFail(string.Empty, pException);
        }

        public static DBProxyResult<T> createExceptionFail(string pInfo, Exception pException)
        {
            DBProxyResult<T> result = new DBProxyResult<T>(EMSuccessFail.resultFail, pInfo);
            result.mException = pException;
            // pException must not be null, since its Message is read. With info "Load" and message
            // "timeout", the result's info is "Load:timeout"; with empty info it is just
            // "timeout".
            result.mInfo = string.IsNullOrEmpty(pInfo) ? pException.Message : pInfo + ":" + pException.Message;
            if (pException is DBProxyException)
            {
                result.mSql = ((DBProxyException)pException).mSQL;
                result.addExtend("SQL", result.mSql);
            }
            return result;
        }
        public static DBProxyResult<T> createSuccess(T pValue)
        {
            return new DBProxyResult<T>(EMSuccessFail.resultSuccess, pValue);
        }
        /// <summary>
        /// Indicates a failure result without further information,
        /// </summary>
        public static DBProxyResult<T> mFailResult
        {
            get
            {
                // Same guard as mDoNothingResult: a shared failure result whose info was changed
                // is replaced by a new empty one.
                if (!string.IsNullOrEmpty(_FailResult.mInfo))
                {
                    _FailResult = new DBProxyResult<T>(EMSuccessFail.resultFail, string.Empty);
                }
                return _FailResult;
            }
        }
        private static DBProxyResult<T> _FailResult = new DBProxyResult<T>(EMSuccessFail.resultFail, string.Empty);

        #endregion
    }
    #endregion
}

/*
 * Copies the rows of a DataTable given at construction into a database table through SqlAgent. It
 * first truncates the target and then inserts one row at a time, sending only non-null cells. The
 * helper owns the DataTable and disposes it when disposed explicitly.
 */
using System;
using System.Data;

using Lorvinix.ShareModule;

namespace Lorvinix.DBProxy.XSDHelper
{
    public class XSDHelper : IDisposable
    {
        private System.Data.DataTable mTable;
        private bool _disposed = false;

        public XSDHelper(System.Data.DataTable pTable)
        {
            mTable = pTable;
        }

        /// <summary>
        /// A null or empty table returns mDoNothing before any SqlAgent is created, so the target
        /// is not truncated.
        /// </summary>
        public SuccessFailResult copyToTable(string pTableName, string pObjectConnectionString)
        {
            if (this.mTable == null || mTable.Rows.Count<=0)
            {
                return SuccessFailResult.mDoNothing;
            }

            using (SqlAgent vSqlAgent = new SqlAgent(pObjectConnectionString))
            {
                vSqlAgent.objectName = pTableName;

                //truncate
                vSqlAgent.TruncateTable(pTableName);

                // The target is emptied before the inserts, so a failure partway leaves only the
                // rows inserted so far. SqlAgent exceptions are not caught here.
                foreach (DataRow vRow in mTable.Rows)
                {
                    // Clears the previous row's parameters so that each insert carries only this
                    // row's values.
                    vSqlAgent.clearAll();
                    foreach (DataColumn vCol in mTable.Columns)
                    {
                        // A null cell adds no parameter for its column.
                        if (vRow.IsNull(vCol))
                        {
                            continue;
                        }
                        vSqlAgent.addParameterObject(vCol.ColumnName, vRow[vCol.ColumnName], !vCol.AllowDBNull, vCol.ColumnName);
                    }
                    vSqlAgent.insert(false);
                }
            }
            return SuccessFailResult.mSuccess;
        }


        #region Odd - IDisposable Support，要增加額外功能時調整

        /// <summary>
        /// The finalizer passes false, so it drops the table reference without disposing the
        /// DataTable.
        /// </summary>
        ~XSDHelper()
        {
            Dispose(false);
        }

        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        protected virtual void Dispose(bool pDisposing)
        {
            if (_disposed)
            {
                return;
            }

            try
            {
                if (pDisposing)
                {
                    if (this.mTable != null)
                    {
                        this.mTable.Dispose();
                    }
                }

                this.mTable = null;
            }
            finally
            {
                // Marks the helper disposed even if DataTable.Dispose throws, so later calls
                // return at once and disposal is never retried.
                this._disposed = true;
            }
        }

        #endregion
    }
}

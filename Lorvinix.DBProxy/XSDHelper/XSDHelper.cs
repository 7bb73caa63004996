/*
 * Copies the rows of a DataTable into a database table by truncating the target and inserting each
 * row through a SqlAgent. Columns whose value is null are left out of that row's insert. The
 * helper disposes the DataTable it was given, and the finalizer only drops the reference.
 */
using System;
using System.Linq;
using System.Data;


namespace Lorvinix.DBProxy.XSDHelper
{
   public class XSDHelper:IDisposable 
    {   
        private DataTable mTable;
        public XSDHelper(DataTable pTable)
        {
            mTable = pTable;

        }
        /// <summary>
        /// A null or empty source returns handleOK without truncating the target. Otherwise the
        /// target is emptied first, so it ends up holding only the source rows. Exceptions from the
        /// agent reach the caller, and the method never returns handleFail.
        /// </summary>
        public ShareModuleV201.HandleResult<String> copyToTable(string pTableName,string pObjectConnectionString)
        {
            ShareModuleV201.HandleResult<string> re = new ShareModuleV201.HandleResult<string>( ShareModuleV201.EMHandleResult.handleFail);
            ShareModuleV201.HandleResult<string> re2 = new ShareModuleV201.HandleResult<string>(ShareModuleV201.EMHandleResult.handleOK);
            if (mTable == null || mTable.Rows.Count <= 0)
            {
                return re2;

            }
            using (var vSqlAgent=new SqlAgent(pObjectConnectionString))
            {
                vSqlAgent.objectName = pTableName;
                vSqlAgent.TruncateTable(pTableName);
                foreach (DataRow vRow in mTable.Rows)
                {
                    // Clears everything from the previous row so its parameters do not carry into
                    // this insert.
                    vSqlAgent.clearAll();
                    foreach (DataColumn vColumn in mTable.Columns)
                    {
                        if (!vRow.IsNull(vColumn))
                        {
                            vSqlAgent.addParameterObject(vColumn.ColumnName, vRow[vColumn.ColumnName], !vColumn.AllowDBNull, vColumn.ColumnName);
                        }
                    }
                    vSqlAgent.insert(false);

                }

            }
            return re2;

            
        }
       #region IDisposable 成员
       private bool _disposed = false;

        ~XSDHelper()
        {
            Dispose(false);
        }
        //手动调用此方法将引起自动释放资源  
        public void Dispose()
        {
            Dispose(true);
            //通知垃圾回收机制不再调用终结器（析构器）  
            GC.SuppressFinalize(this);
        }

        //所有分配的资源都会在这里释放。  
        protected virtual void Dispose(bool pDisposing)
        {
            if (_disposed)
            {
                return; // If disposed already, return.  
            }
            try
            {
                if (pDisposing)
                {
                    if (mTable != null)
                    {
                        mTable.Dispose();
                    }
                }

                mTable = null;
            }
            finally
            {
                _disposed = true;
            }
        }
        #endregion

        
    }
}

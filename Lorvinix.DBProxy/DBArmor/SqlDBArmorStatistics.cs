/*
 * Reads statistics rows from SQL Server through the manager's DBAgent and builds entities from a
 * SqlDataReader. Both list methods first call createStatisticsFieldFromData with the statistics
 * name. When mIntervalReadMost is positive and the row count exceeds it, they keep only one row in
 * every N. The reader is closed in finally even when reading throws. getAllList clears the agent's
 * conditions first, while getListByOuterCondition keeps the ones the caller set.
 * getTableByOuterCondition returns the agent's select result as a DataTable, without any sampling.
 */
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Runtime.Remoting.Messaging;
using System;

namespace Lorvinix.DBProxy.DBArmor
{
    public sealed class SqlDBArmorStatistics<T> : DBArmorStatistics<T> where T : EntityBase,new()
    {
        internal SqlDBArmorStatistics(DbArmorBase<T> daBase)
        {
            this.mMgr = daBase;
        }
        public override List<T> getAllList(string pStatisticsName  = "")
        {
            SqlDataReader mReader = null;
            try
            {
                this.mMgr.mDBAgent.clearCondition();                
                createStatisticsFieldFromData(pStatisticsName);
                //根据最大的读取对像数量，计算间隔，间隔越大，性能越流畅
                int mReadInterval = 1;
                if (this.mMgr.mIntervalReadMost > 0)
                {
                    int mCnt = this.mMgr.mDBAgent.getCount();
                    if (mCnt > this.mMgr.mIntervalReadMost)
                    {
                        mReadInterval = Convert.ToInt32(Math.Round(Convert.ToDouble(mCnt / this.mMgr.mIntervalReadMost)));
                    }
                }
                mReader = this.mMgr.mDBAgent.read(this.mMgr.mTableName) as SqlDataReader;
                return (readFromReader(mReader, mReadInterval,pStatisticsName));
            }
            finally
            {
                this.mMgr.mDBAgent.closeReader(mReader);
            }
        }

        /// <summary>
        /// 根据readInterval来确定每隔几个对像读取一个
        /// </summary>
        /// <param name="reader"></param>
        /// <param name="pReadInterval"></param>
        /// <returns></returns>
        protected List<T> readFromReader(SqlDataReader reader, int pReadInterval, string pStatisticsName)
        {
            // The counter starts at the interval and drops by one per row. A row is loaded when it
            // reaches zero, so rows N, 2N, 3N and so on are taken. Example: interval 3 over 10
            // rows loads rows 3, 6 and 9. num passes a 1-based sequence number to loadFromReader.
            int mIndex = pReadInterval;  //内部计算器
            List<T> result = new List<T>();
            int num = 0;
            if (reader.HasRows)
            {
                while (reader.Read())
                {
                    mIndex--; //每次对像数减1
                    if (mIndex <= 0)
                    {
                        result.Add(loadFromReader(reader, ++num,pStatisticsName));
                        mIndex = pReadInterval;
                    }
                }
            }
            return result;
        }

        public override List<T> getListByOuterCondition(string pStatisticsName  = "")
        {
            // Unlike getAllList, this leaves the agent's conditions in place, so the caller must
            // set them before calling.
            if (this.mMgr.mDBAgent == null)
            {
                throw new System.NullReferenceException("此处不能传递为空的DBAgent对像");
            }
            SqlDataReader mReader = null;
            try
            {           
                createStatisticsFieldFromData(pStatisticsName);
                //根据最大的读取对像数量，计算间隔，间隔越大，性能越流畅
                int mReadInterval = 1;
                if (this.mMgr.mIntervalReadMost > 0)
                {
                    int mCnt = this.mMgr.mDBAgent.getCount();
                    if (mCnt > this.mMgr.mIntervalReadMost)
                    {
                        mReadInterval = Convert.ToInt32(Math.Round(Convert.ToDouble(mCnt / this.mMgr.mIntervalReadMost)));
                    }
                }
                mReader = this.mMgr.mDBAgent.read(this.mMgr.mTableName) as SqlDataReader;
                return (readFromReader(mReader, mReadInterval, pStatisticsName));                
            }
            finally
            {
               this.mMgr.mDBAgent.closeReader(mReader);
            }
        }

        /// <summary>
        /// 获得DataTable
        /// </summary>
        /// <returns></returns>
        public override DataTable getTableByOuterCondition(string pStatisticsName  = "")
        {
            if (this.mMgr.mDBAgent == null)
            {
                throw new System.NullReferenceException("此处不能传递为空的DBAgent对像");
            }
            try
            {
                createStatisticsFieldFromData(pStatisticsName);
                return (this.mMgr.mDBAgent.select(this.mMgr.mTableName));
            }
            finally
            { }
        }
    }// end class
}

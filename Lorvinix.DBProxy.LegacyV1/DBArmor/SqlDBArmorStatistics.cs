/*
 * Supplies the SQL Server versions of the statistics reads: each builds the select fields from the
 * entity's attributes and runs the query on the manager's agent against its table. The result is
 * either a DataTable or a list in which each kept row is mapped through loadFromReader. When the
 * manager sets mIntervalReadMost, the list reads keep rows at a fixed step so that about that many
 * entities come back. The reader is closed in a finally block even if mapping throws.
 */
using Lorvinix.Contracts.DBProxy.V1;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

namespace Lorvinix.DBProxy.DBArmor
{
    public sealed class SqlDBArmorStatistics<T> : DBArmorStatistics<T> where T : EntityBase, new()
    {
        /// <summary>
        /// Only code in this assembly can create it, binding it to the manager whose agent and
        /// table it reads.
        /// </summary>
        internal SqlDBArmorStatistics(DbArmorBase<T> daBase)
            : base()
        {
            mMgr = daBase;
        }

        public override List<T> getAllList(string pStatisticsName = "")
        {
            SqlDataReader reader = null;
            try
            {
                // Conditions are dropped first, so this returns statistics over the whole table,
                // unlike getListByOuterCondition, which keeps them.
                mMgr.mDBAgent.clearCondition();
                //不加条件，只创建统计字段，不处理条件和其他集合逻辑
                createStatisticsFieldFromData(pStatisticsName);
                int readInterval = 1;
                if (mMgr.mIntervalReadMost > 0)
                {
                    // Example: 2500 rows with mIntervalReadMost 1000 gives 2500 / 1000 = 2 in
                    // integer division, so every second row is kept and 1250 entities return; at
                    // or below the limit the step stays 1.
                    int recount = mMgr.mDBAgent.getCount();
                    if (recount > mMgr.mIntervalReadMost)
                    {
                        readInterval = Convert.ToInt32(Math.Round(Convert.ToDouble(recount / mMgr.mIntervalReadMost)));
                    }
                }
                reader = mMgr.mDBAgent.getReader(mMgr.mTableName) as SqlDataReader;
                return readFromReader(reader, readInterval, pStatisticsName);
            }
            finally
            {
                mMgr.mDBAgent.closeReader(reader);
            }

        }

        private List<T> readFromReader(SqlDataReader reader, int pReadInterval, string pStatisticsName)
        {
            // The counter counts down from the step and keeps a row when it reaches zero, so with
            // step 3 rows 3, 6 and 9 are kept and numbered 1, 2 and 3; numbers count kept rows,
            // starting at 1.
            int _curInterval = pReadInterval;
            List<T> list = new List<T>();
            int _curRowIndex = 0;
            if (reader.HasRows)
            {
                while (reader.Read())
                {
                    _curInterval--;
                    if (_curInterval <= 0)
                    {
                        list.Add(loadFromReader(reader, ++_curRowIndex, pStatisticsName));
                        _curInterval = pReadInterval;
                    }
                }
            }

            return list;
        }

        public override List<T> getListByOuterCondition(string pStatisticsName = "")
        {
            if (mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("An empty DBAgent object cannot be passed here");
            }

            SqlDataReader reader = null;
            try
            {
                //只创建统计字段，条件不创建
                createStatisticsFieldFromData(pStatisticsName);
                int readInterval = 1;
                if (mMgr.mIntervalReadMost > 0)
                {
                    int recount = mMgr.mDBAgent.getCount();
                    if (recount > mMgr.mIntervalReadMost)
                    {
                        readInterval = Convert.ToInt32(Math.Round(Convert.ToDouble(recount / mMgr.mIntervalReadMost)));
                    }
                }
                reader = mMgr.mDBAgent.getReader(mMgr.mTableName) as SqlDataReader;
                return readFromReader(reader, readInterval, pStatisticsName);
            }
            finally
            {
                mMgr.mDBAgent.closeReader(reader);
            }
        }

        /// <summary>
        /// 获得表数据
        /// </summary>
        /// <returns></returns>
        public override DataTable getTableByOuterCondition(string pStatisticsName = "")
        {
            if (mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("An empty DBAgent object cannot be passed here");
            }
            try
            {
                //根据统计名称创建统计字段
                createStatisticsFieldFromData(pStatisticsName);
                // Returns what the agent selects with the new statistics fields and its current
                // conditions; no reader is opened, so nothing needs closing.
                return mMgr.mDBAgent.select(mMgr.mTableName);
            }
            finally
            {
            }
        }
    }
}

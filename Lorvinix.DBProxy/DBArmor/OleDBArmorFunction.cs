/*
 * Carries out the read operations of DBArmorFunction over OLE DB by steering the query builder
 * held in mMgr.mDBAgent. A read puts conditions and selected columns on that agent, runs read or
 * readPage, casts the result to OleDbDataReader and builds entities with mMgr.loadFromReader.
 * Because the agent keeps its state between calls, getOneByKey and getOneByUnique clear conditions
 * first, while the condition and page reads build on what the caller already set. A single-row
 * miss returns null and leaves a message in mMgr.info.
 */
using System;
using System.Collections.Generic;
using System.Data.OleDb;

namespace Lorvinix.DBProxy.DBArmor
{
    public sealed class OleDBArmorFunction<T> : DBArmorFunction<T> where T : EntityBase, new()
    {
        internal OleDBArmorFunction(DbArmorBase<T> daBase)
        {
            mMgr = daBase;
        }

        internal override T getOneByKey(T pKeys, string pSubsetName = "")
        {
            OleDbDataReader reader = null;
            try
            {
                // Clearing first keeps conditions from an earlier call from narrowing this lookup
                // before the key condition from pKeys is added.
                mMgr.mDBAgent.clearCondition();
                mMgr.addKeyCondition(pKeys);
                mMgr.addSelectFromData(pSubsetName);
                mMgr.mDBAgent.mTopAmount = 1;
                reader = mMgr.mDBAgent.read(mMgr.mTableName) as OleDbDataReader;
                // With mTopAmount 1 at most one row comes back, so HasRows alone decides hit or
                // miss; on a miss the caller gets null and reads the reason from mMgr.info.
                if (!reader.HasRows)
                {
                    mMgr.info = "系统不存在此指定条件的记录,可能已被其他操作员删除.";
                    return null;
                }
                reader.Read();
                return mMgr.loadFromReader(reader, 1, pSubsetName);
            }
            finally
            {
                // Runs even when read throws, in which case reader is still null when handed to
                // closeReader.
                mMgr.mDBAgent.closeReader(reader);
            }
        }

        internal override T getOneByUnique(T pData, string pSubsetName = "", string pUniqueName = "")
        {
            OleDbDataReader reader = null;
            try
            {
                mMgr.mDBAgent.clearCondition();
                mMgr.addUniqueCondition(pData, pUniqueName);
                mMgr.mDBAgent.clearSelect();
                mMgr.addSelectFromData(pSubsetName);
                mMgr.mDBAgent.mTopAmount = 1;
                reader = mMgr.mDBAgent.read(mMgr.mTableName) as OleDbDataReader;
                if (!reader.HasRows)
                {
                    mMgr.info = "系统不存在此指定条件的记录,可能已被其他操作员删除.";
                    return null;
                }
                reader.Read();
                return mMgr.loadFromReader(reader, 1, pSubsetName);
            }
            finally
            {
                mMgr.mDBAgent.closeReader(reader);
            }
        }

        /// <summary>
        /// No clearCondition here: conditions the caller already put on the agent stay in force,
        /// and a non-empty pConditionName adds a named one alongside them.
        /// </summary>
        public override T getOneByCondition(string pConditionName = "", string pSubsetName = "")
        {
            if (mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("此处不能传递为空的DBAgent对像");
            }
            OleDbDataReader reader = null;
            try
            {
                mMgr.addSelectFromData(pSubsetName);
                if (!string.IsNullOrEmpty(pConditionName))
                {
                    mMgr.addDefindCondition(pConditionName);
                }
                mMgr.mDBAgent.mTopAmount = 1;

                reader = mMgr.mDBAgent.read(mMgr.mTableName) as OleDbDataReader;
                if (!reader.HasRows) //因为定义的TOP 1   
                {
                    mMgr.info = "系统不存在此指定条件的记录,可能已被其他操作员删除.";
                    return null;
                }

                reader.Read();
                return mMgr.loadFromReader(reader, 0, pSubsetName);
            }
            finally
            {
                mMgr.mDBAgent.closeReader(reader);
            }
        }

        public override List<T> getListByCondition(string pConditionName, string pSubsetName)
        {
            if (mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("此处不能传递为空的DBAgent对像");
            }
            if (!string.IsNullOrEmpty(pConditionName))
            {
                mMgr.addDefindCondition(pConditionName);
            }
            OleDbDataReader reader = null;
            try
            {
                int interval = 1;
                // When mIntervalReadMost is positive and the row count exceeds it, only every
                // interval-th row is loaded. totalCount / mIntervalReadMost is integer division,
                // so the value is whole before Math.Round: 2500 rows with a limit of 1000 gives 2,
                // keeping rows 2, 4, 6…, 1250 entities.
                if (mMgr.mIntervalReadMost > 0)
                {
                    int totalCount = this.getCount(null);
                    if (totalCount > mMgr.mIntervalReadMost)
                    {
                        interval = Convert.ToInt32(Math.Round(Convert.ToDouble(totalCount / mMgr.mIntervalReadMost)));
                    }
                }

                mMgr.addSelectFromData(pSubsetName);
                reader = mMgr.mDBAgent.read(mMgr.mTableName) as OleDbDataReader;
                return readFromReader(reader, interval, pSubsetName);
            }
             finally
            {
                mMgr.mDBAgent.closeReader(reader);
            }
        }

        /// <summary>
        /// interval counts down once per row; the row that brings it to 0 is loaded and the
        /// countdown restarts, so pReadInterval 3 keeps rows 3, 6, 9 and pReadInterval 1 keeps
        /// every row. counter numbers kept rows only.
        /// </summary>
        private List<T> readFromReader(OleDbDataReader reader, int pReadInterval, string pSubsetName)
        {
            int interval = pReadInterval;
            List<T> list = new List<T>();
            int counter = 0;
            if (reader.HasRows)
            {
                //每隔一定条数读一次序列化对象
                while (reader.Read())
                {
                    interval--;
                    if (!(interval > 0))
                    {
                        list.Add(mMgr.loadFromReader(reader, ++counter, pSubsetName));
                        interval = pReadInterval;
                    }
                }
            }
            return list;
        }

        public override List<T> getPageListByOuterCondition(string pSubsetName = "")
        {
            if (mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("分页读取不能传递为空的DBAgent对像");
            }
            OleDbDataReader reader = null;
            try
            {
                mMgr.addSelectFromData(pSubsetName);
                reader = mMgr.mDBAgent.readPage(mMgr.mTableName) as OleDbDataReader;
                List<T> list = new List<T>();
                // Numbering continues past the rows before this page: with pageSize 20 and pageNow
                // 2 the first row read is passed 41.
                int counter = mMgr.mDBAgent.pageSize * mMgr.mDBAgent.pageNow;
                if (reader.HasRows)
                {
                    while (reader.Read())
                    {
                        list.Add(mMgr.loadFromReader(reader, ++counter, pSubsetName));
                    }
                }
                return list;
            }
            finally
            {
                mMgr.mDBAgent.closeReader(reader);
            }
        }
    }
}

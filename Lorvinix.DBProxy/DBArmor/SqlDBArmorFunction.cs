/*
 * Gives SQL Server the same read operations as the OLE DB class, working through the query builder
 * in mMgr.mDBAgent and reading rows with SqlDataReader. Single-row reads set mTopAmount to 1 and
 * reset part of the agent first; the list and page reads keep the caller's conditions and columns
 * and add to them. Each read passes rows to mMgr.loadFromReader with a running row number and
 * hands the reader to closeReader in a finally block.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace Lorvinix.DBProxy.DBArmor
{
    public sealed class SqlDBArmorFunction<T> : DBArmorFunction<T> where T : EntityBase, new()
    {
        internal SqlDBArmorFunction(DbArmorBase<T> daBase)
        {
            mMgr = daBase;
        }

        internal override T getOneByKey(T pKeys, string pSubsetName = "")
        {
            SqlDataReader reader = null;
            try
            {
                // Both the conditions and the select list are cleared, so only the key condition
                // and the subset's columns reach the query; the loaded row is numbered 0.
                mMgr.mDBAgent.clearCondition();
                mMgr.addKeyCondition(pKeys);
                mMgr.mDBAgent.mTopAmount = 1;
                mMgr.mDBAgent.clearSelect();
                mMgr.addSelectFromData(pSubsetName);

                reader = mMgr.mDBAgent.read(mMgr.mTableName) as SqlDataReader;
                if (!reader.HasRows)
                {
                    mMgr.info = "系统不存在此指定条件的记录,可能已被其他操作员删除.";
                    // A miss returns default(T) and sets mMgr.info to a message saying the record
                    // may have been deleted by another operator.
                    return default(T);
                }
                reader.Read();
                return mMgr.loadFromReader(reader, 0, pSubsetName);
            }
            finally
            {
                mMgr.mDBAgent.closeReader(reader);
            }
        }

        internal override T getOneByUnique(T pData, string pSubsetName = "", string pUniqueName = "")
        {
            SqlDataReader reader = null;
            try
            {
                mMgr.mDBAgent.clearCondition();
                mMgr.addUniqueCondition(pData, pUniqueName);
                mMgr.mDBAgent.mTopAmount = 1;
                mMgr.mDBAgent.clearSelect();
                mMgr.addSelectFromData(pSubsetName);
                reader = mMgr.mDBAgent.read(mMgr.mTableName) as SqlDataReader;
                if (!reader.HasRows)
                {
                    mMgr.info = "系统不存在此指定条件的记录,可能已被其他操作员删除.";
                    return default(T);
                }
                reader.Read();
                return mMgr.loadFromReader(reader, 0, pSubsetName);
            }
            finally
            {
                mMgr.mDBAgent.closeReader(reader);
            }
        }

        public override T getOneByCondition(string pConditionName = "",string pSubsetName="")
        {
            if(mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("此处不能传递为空的DBAgent对像");
            }            
            SqlDataReader reader = null;
            try
            {
                // Only the select list is cleared; conditions the caller set on the agent remain,
                // and pConditionName, when given, adds a named one to them.
                mMgr.mDBAgent.clearSelect();
                mMgr.addSelectFromData(pSubsetName);
                if (!string.IsNullOrEmpty(pConditionName))
                {
                    mMgr.addDefindCondition(pConditionName);
                }
                mMgr.mDBAgent.mTopAmount = 1;

                reader = mMgr.mDBAgent.read(mMgr.mTableName) as SqlDataReader;
                if (!reader.HasRows) //因为定义的TOP 1   
                {
                    mMgr.info = "系统不存在此指定条件的记录,可能已被其他操作员删除.";
                    return default(T);
                }

                reader.Read();
                return mMgr.loadFromReader(reader, 0, pSubsetName);
            }
            finally
            {
                mMgr.mDBAgent.closeReader(reader);
            }
        }

        public override List<T> getListByCondition(string pConditionName,string pSubsetName)
        {
            if(mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("此处不能传递为空的DBAgent对像");
            }
            // The named condition is added outside the try, so if it throws no reader exists yet
            // and closeReader is not reached.
            if (!string.IsNullOrEmpty(pConditionName))
            {
                mMgr.addDefindCondition(pConditionName);
            }            
            SqlDataReader reader = null;
            try
            {
                int interval = 1;
                // mIntervalReadMost thins large results: with 3500 rows and a limit of 1000 the
                // integer division 3500 / 1000 gives 3 before Math.Round sees it, so every third
                // row is loaded, 1166 entities. At or under the limit, or with a limit of 0 or
                // less, interval stays 1.
                if (mMgr.mIntervalReadMost > 0)
                {
                    int totalCount = this.getCount(null);
                    if (totalCount > mMgr.mIntervalReadMost)
                    {
                        interval = Convert.ToInt32(Math.Round(Convert.ToDouble(totalCount / mMgr.mIntervalReadMost)));
                    }
                }              

                mMgr.addSelectFromData(pSubsetName);
                reader = mMgr.mDBAgent.read(mMgr.mTableName) as SqlDataReader;
                return readFromReader(reader, interval, pSubsetName);
            }
             finally
            {
                mMgr.mDBAgent.closeReader(reader);
            }
        }

        private List<T> readFromReader(SqlDataReader reader,int pReadInterval,string pSubsetName)
        {
            int interval = pReadInterval;
            List<T> list = new List<T>();
            int counter = 0;
            if (reader.HasRows)
            {
                // Above 1, each row decrements interval and the row that brings it to 0 is loaded
                // before the countdown restarts; otherwise every row is loaded. counter numbers
                // loaded rows only.
                if (pReadInterval > 1)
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
                else
                {
                    while (reader.Read())
                    {
                        list.Add(mMgr.loadFromReader(reader, ++counter, pSubsetName));
                    }
                }

            }
            return list;
        }

        public override List<T> getPageListByOuterCondition(string pSubsetName = "")
        {
            if(mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("分页读取不能传递为空的DBAgent对像");
            }
            SqlDataReader reader = null;
            try
            {
                mMgr.addSelectFromData(pSubsetName);
                reader = mMgr.mDBAgent.readPage(mMgr.mTableName) as SqlDataReader;
                List<T> list = new List<T>();
                // The first row on the page is numbered pageSize * pageNow + 1, for example 41
                // with pageSize 20 and pageNow 2.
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
                // Called even when readPage throws and reader is still null.
                mMgr.mDBAgent.closeReader(reader);
            }
        }
    }
}

/*
 * The OleDb read side of DBArmorFunction. Each method stages columns and conditions on the
 * manager's shared mDBAgent, reads mMgr.mTableName, and turns rows into T through
 * mMgr.loadFromReader; the reader is closed in finally. Because conditions live on the shared
 * agent, getOneByKey and getOneByUnique clear them first, while getOneByCondition,
 * getListByCondition and the page read add to whatever the caller staged before. When no row is
 * found, mMgr.info gets a message and the method returns null.
 */
using System;
using System.Collections.Generic;
using Lorvinix.DBProxy.Common;

namespace Lorvinix.DBProxy.DBArmor
{
	public sealed class OleDBArmorFunction<T> : DBArmorFunction<T> where T :EntityBase, new()
    {

		#region 构造DbArmor-Function实例
		internal OleDBArmorFunction(DbArmorBase<T> daBase)
        {
            mMgr = daBase;
        }
        #endregion

        #region  显示方法
        /// <summary>
        /// The condition list is cleared, so only the key values of pKeys filter the read, and
        /// mTopAmount 1 limits it to one row.
        /// </summary>
        internal override T  getOneByKey(T  pKeys, string pSubsetName = "")
        {
            System.Data.OleDb.OleDbDataReader reader = null;
            try
            {
                mMgr.mDBAgent.clearCondition();
                mMgr.addKeyCondition(pKeys);
				mMgr.addSelectFromData(pSubsetName);
                mMgr.mDBAgent.mTopAmount = 1;
                // The agent must return an OleDbDataReader; otherwise the cast yields null and
                // HasRows throws.
                reader = mMgr.mDBAgent.read(mMgr.mTableName) as System.Data.OleDb.OleDbDataReader;
                if (!reader.HasRows)
                {
                    this.mMgr.info = "系统不存在此指定条件的记录,可能已被其他操作员删除.";
                    return default(T);
                }
                // HasRows does not position the reader, so Read moves it to the first row before
                // loading.
                reader.Read();
                return this.mMgr.loadFromReader(reader, 1,pSubsetName);

            }
            finally 
            {
                mMgr.mDBAgent.closeReader(reader);
            }
        }
        internal override T  getOneByUnique(T  pData, string pSubsetName = "")
        {
            System.Data.OleDb.OleDbDataReader reader = null;
            try
            {
                mMgr.mDBAgent.clearCondition();
                mMgr.addUniqueCondition(pData);
				mMgr.addSelectFromData(pSubsetName);
                mMgr.mDBAgent.mTopAmount = 1;
                reader = mMgr.mDBAgent.read(mMgr.mTableName) as System.Data.OleDb.OleDbDataReader;
                if (!reader.HasRows)
                {
                    mMgr.info = "系统不存在此指定条件的记录,可能已被其他操作员删除.";
                    return default(T);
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
		/// No conditions are cleared here. With an empty pConditionName, the read uses only what
		/// was already staged on the agent.
		/// </summary>
		public override T getOneByCondition(String pConditionName = "", string pSubsetName = "")
        {
           if(mMgr.mDBAgent ==null)
           {
			   throw new NullReferenceException("此处不能传递为空的DBAgent对像");
           }
            
            System.Data.OleDb.OleDbDataReader reader = null;
            try
            {
                
            	mMgr.addSelectFromData(pSubsetName);
			    if(!String.IsNullOrEmpty(pConditionName))
				{
				    mMgr.addDefindCondition(pConditionName);
			    }
                mMgr.mDBAgent.mTopAmount = 1;
                
                reader = mMgr.mDBAgent.read(mMgr.mTableName) as System.Data.OleDb.OleDbDataReader;
                if (!reader.HasRows)
                {
                    this.mMgr.info = "系统不存在此指定条件的记录,可能已被其他操作员删除.";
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
        /// <summary>
        /// The named condition is staged before the optional count and the read.
        /// </summary>
        public override List<T > getListByCondition(String pConditionName, string pSubsetName)
        {
			
            if (mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("此处不能传递为空的DBAgent对像");
            }
			if(!String.IsNullOrEmpty( pConditionName))
			{
				mMgr.addDefindCondition(pConditionName);
			}
            System.Data.OleDb.OleDbDataReader reader = null;
            try
            {
                int readInterval=1;
                // A positive mIntervalReadMost caps the list by sampling. For example, 2500 rows
                // with mIntervalReadMost 1000 divide as integers to 2, so every second row is
                // kept, 1250 in all.
                if (mMgr.mIntervalReadMost > 0) //为零表示无读取控制
                {
                    int maxRows = getCount(null);
                    if (maxRows > mMgr.mIntervalReadMost)
                    {
                        readInterval = Convert.ToInt32(Math.Round(Convert.ToDouble(maxRows/mMgr.mIntervalReadMost)));
                    }
                }
            	mMgr.addSelectFromData(pSubsetName);
                reader = mMgr.mDBAgent.read(mMgr.mTableName) as System.Data.OleDb.OleDbDataReader ;
                return readFromReader(reader, readInterval,pSubsetName);
            }
            finally
            {
                mMgr.mDBAgent.closeReader(reader);
            }
        }
        /// <summary>
        /// The countdown keeps every pReadInterval-th row: with 3, rows 3, 6 and 9 are kept and
        /// numbered 1, 2 and 3. An interval of 1 or less keeps every row.
        /// </summary>
        private List<T> readFromReader(System.Data.OleDb.OleDbDataReader reader,int pReadInterval, string pSubsetName)
        {
            int interval=pReadInterval ;
            List<T> result = new List<T>();
            int rowIndex = 0;
            if (reader.HasRows)
            {
				while (reader.Read())
				{
					interval--;
					if (interval <= 0)
					{
						result.Add(mMgr.loadFromReader(reader, (++rowIndex), pSubsetName));
						interval = pReadInterval;
					}
				}
            }
            return result;
        }
		/// <summary>
		/// 只解里强使用外部条件
		/// </summary>
		/// <param name="pSubsetName"></param>
		/// <returns></returns>
		public override List<T > getPageListByOuterCondition( string pSubsetName = "")
        {
            if (mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("分页读取不能传递为空的DBAgent对像");
            }
            System.Data.OleDb.OleDbDataReader reader = null;
            
            try
            {
                mMgr.addSelectFromData(pSubsetName);
                reader = mMgr.mDBAgent.readPage(mMgr.mTableName) as System.Data.OleDb.OleDbDataReader;
                List<T> result = new List<T>();
                // Numbering continues from the page offset; with pageSize 20 and pageNow 2, rows
                // are numbered 41 to 60.
                int rowIndex = mMgr.mDBAgent.pageSize * mMgr.mDBAgent.pageNow;
                if (reader.HasRows)
                {
                    while (reader.Read())
                    {
                        result.Add(mMgr.loadFromReader(reader, (++rowIndex), pSubsetName));
                    }
                }
                return result;
            }
            finally
            {
                mMgr.mDBAgent.closeReader(reader);
            }
        }
		#endregion
	}
}

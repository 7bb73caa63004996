/*
 * The SqlClient read side of DBArmorFunction. Each method stages columns and conditions on
 * mMgr.mDBAgent, reads mMgr.mTableName into SqlDataReader rows, builds T with mMgr.loadFromReader,
 * and closes the reader in finally. The single-row reads call clearSelect before staging columns,
 * and getOneByKey and getOneByUnique also clear conditions. getListByCondition and the page read
 * add to whatever is already on the agent. A missing row sets mMgr.info and yields null.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using Lorvinix.DBProxy.Common;

namespace Lorvinix.DBProxy.DBArmor
{
	public sealed class SqlDBArmorFunction<T> : DBArmorFunction<T> where T :EntityBase,new()
    {
        #region 构造DbArmor-Function实例
        internal SqlDBArmorFunction(DbArmorBase<T> daBase)
        {
            mMgr = daBase;
        }
        #endregion

        #region 数据显示（外显方法）
        /// <summary>
        /// Conditions and select columns are both reset before the key condition is added, so
        /// nothing from earlier calls leaks in. mTopAmount 1 asks for one row.
        /// </summary>
        internal override T  getOneByKey(T  pKeys, string pSubsetName = "")
        {
            SqlDataReader reader = null;
            try
            {
                mMgr.mDBAgent.clearCondition();
                mMgr.addKeyCondition(pKeys);
                mMgr.mDBAgent.mTopAmount = 1;
                mMgr.mDBAgent.clearSelect();
            	mMgr.addSelectFromData(pSubsetName);
                // The agent must return a SqlDataReader; otherwise the cast yields null and
                // HasRows throws.
                reader = mMgr.mDBAgent.read(mMgr.mTableName) as SqlDataReader;
                if (!reader.HasRows)
                {
                    mMgr.info = "系统不存在此指定条件的记录,可能已被其他操作员删除.";
                    return default(T);
                }
                // Read positions the reader on the first row before loadFromReader, which is given
                // row index 0.
                reader.Read();
                return mMgr.loadFromReader(reader, 0, pSubsetName);
            }
            finally
            {
				mMgr.mDBAgent.closeReader(reader);
			}

        }
        /// <summary>
        /// This works like getOneByKey, but the filter comes from the unique values of pData.
        /// </summary>
        internal override T getOneByUnique(T pData, string pSubsetName="")
        {
            SqlDataReader reader = null;
            try
            {
                mMgr.mDBAgent.clearCondition();
                mMgr.addUniqueCondition(pData);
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
        /// <summary>
        /// Select columns are cleared, but conditions are not; an empty pConditionName reads with
        /// whatever conditions are already staged.
        /// </summary>
        public override T getOneByCondition(String pConditionName= "",string pSubsetName="")
        {
            if (mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("此处不能传递为空的DBAgent对像");
            }
            SqlDataReader reader = null;
            try
            {
                mMgr.mDBAgent.clearSelect();
                mMgr.addSelectFromData(pSubsetName);
        		if(!String.IsNullOrEmpty(pConditionName))
				{
					mMgr.addDefindCondition(pConditionName);
				}
                mMgr.mDBAgent.mTopAmount = 1;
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
        /// <summary>
        /// The named condition is staged before the count and the read; neither conditions nor
        /// select columns are cleared first.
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
            SqlDataReader reader = null;
            try
            {
                int readInterval=1;
                // Zero or less turns sampling off. Otherwise, for example, 2500 rows with a cap of
                // 1000 divide as integers to 2, and every second row is kept.
                if (mMgr.mIntervalReadMost > 0) //为零表示无读取控制
                {
                    int maxRows = getCount(null);
                    if (maxRows > mMgr.mIntervalReadMost)
                    {
                        readInterval = Convert.ToInt32(Math.Round(Convert.ToDouble(maxRows / mMgr.mIntervalReadMost)));
                    }
                }
				mMgr.addSelectFromData(pSubsetName);
                reader = mMgr.mDBAgent.read(mMgr.mTableName) as SqlDataReader;
                return readFromReader(reader, readInterval, pSubsetName);
            }
            finally
            {
				mMgr.mDBAgent.closeReader(reader);
			}
        }
        /// <summary>
        /// With pReadInterval 3, rows 3, 6 and 9 are loaded and numbered 1, 2 and 3. An interval of
        /// 1 or less takes the plain loop and loads every row.
        /// </summary>
        private List<T> readFromReader(SqlDataReader reader, int pReadInterval, string pSubsetName)
        {
            int interval=pReadInterval ;
            List<T> result = new List<T>();
            int rowIndex = 0;
            if (reader.HasRows)
            {
                if (pReadInterval > 1)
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
                else //如果没有定义读数分隔，直接存入数组中即可
                {
	                while (reader.Read())
	                {
						result.Add(mMgr.loadFromReader(reader, (++rowIndex), pSubsetName));
	                }
                }

            }
            return result;
        }
        /// <summary>
        /// Only columns are staged here; readPage applies the conditions and page settings the
        /// caller already placed on the agent.
        /// </summary>
        public override List<T > getPageListByOuterCondition( string pSubsetName = "")
        {
            if (mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("分页读取不能传递为空的DBAgent对像");
            }
            SqlDataReader reader = null;
            try
            {
                mMgr.addSelectFromData(pSubsetName);
            	reader =  mMgr.mDBAgent.readPage(mMgr.mTableName) as SqlDataReader ;
                List<T> result = new List<T>();
                // Numbering starts after the page offset; pageSize 20 and pageNow 2 give rows 41
                // to 60.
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

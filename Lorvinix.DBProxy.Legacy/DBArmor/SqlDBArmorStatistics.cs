/*
 * Implements the statistics readers for SQL Server. Each one builds the select list from the
 * entity's statistics attributes, runs it through the accessor's agent, and either maps the rows
 * into entities or returns a DataTable. getAllList drops the agent's conditions first, while the
 * ...ByOuterCondition readers use whatever conditions are already set. When mIntervalReadMost is
 * positive and the row count exceeds it, only every n-th row is kept.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 数据存取器统计操作处理类 ，采用SQLServer的处理方式，必要时重载以完成不同的数据库处理类
    /// </summary>
    public sealed class SqlDBArmorStatistics<T> : DBArmorStatistics<T> where T : EntityBase, new()
    {
          
        /// <summary>
        /// 内部构造函数，防止用户自己实例化统计类
        /// </summary>
        /// <param name="daBase"></param>
        internal SqlDBArmorStatistics(DbArmorBase<T> daBase)
        {
            // Internal constructor: only code in this assembly creates the statistics object,
            // binding it to one accessor for its lifetime.
            mMgr = daBase;
        }


        /// <summary>
        /// 本类采用SQLServer方式处理，必要时重载
        /// </summary>
        /// <param name="pStatisticsName"></param>
        /// <returns></returns>
        public override List<T> getAllList( string pStatisticsName = "")
        {
            SqlDataReader reader = null;
            try
            {
                //清除外加条件，使统计为全局统计
                mMgr.mDBAgent.clearCondition();
                createStatisticsFieldFromData(pStatisticsName);

                int ri = 1;//控制间隔读取的参数，如果count数超出了mIntervalReadMost 读取的节距就需要要加大
                if (mMgr.mIntervalReadMost > 0)
                {
                    int count = mMgr.mDBAgent.getCount();
                    if (count > mMgr.mIntervalReadMost)
                    {
                        // The interval is the row count divided by mIntervalReadMost, e.g. 5000
                        // rows with a limit of 1000 give 5, so readFromReader keeps every fifth
                        // row; a count at or below the limit keeps ri at 1 and reads every row.
                        ri = Convert.ToInt32(Math.Round(Convert.ToDouble(count / mMgr.mIntervalReadMost)));
                    }
                }
                // The agent's reader is cast to SqlDataReader, which readFromReader requires; the
                // finally block passes it to closeReader even if reading throws.
                reader = mMgr.mDBAgent.read(mMgr.mTableName) as SqlDataReader;
                return readFromReader(reader, ri, pStatisticsName);
            }
            finally
            {
                //释放Agent执行体
                mMgr.mDBAgent.closeReader(reader);
            }

        }

        /// <summary>
        /// 从数据读入器中按间隔读取统计行
        /// </summary>
        /// <param name="reader">数据读入器</param>
        /// <param name="pReadInterval">读取的间隔</param>
        /// <param name="pStatisticsName">统计名称</param>
        /// <returns>统计数据行列表</returns>
        protected List<T> readFromReader(SqlDataReader reader,int pReadInterval,string pStatisticsName)
        {
            
            int readinterval = pReadInterval;
            List<T> _list = new List<T>();
            int row = 0;
           
            if (reader.HasRows)
            {
                while (reader.Read())
                {
                    // Countdown from pReadInterval: with an interval of 3 the counter goes 2, 1, 0
                    // over rows one to three, so the third row is kept and the counter resets,
                    // then the sixth, and so on; each kept row gets the next number from 1 via
                    // ++row.
                    readinterval--;
                    if (readinterval <= 0)
                    {
                        _list.Add( loadFromReader(reader, ++row, pStatisticsName));
                        readinterval = pReadInterval;
                    }
                }
            }
            return _list;
        }



        /// <summary>
        /// 本类采用SQLServer方式处理，必要时重载
        /// </summary>
        /// <param name="pStatisticsName">统计名称</param>
        /// <returns></returns>
        public override List<T> getListByOuterCondition(string pStatisticsName = "")
        {
            if (mMgr.mDBAgent == null) throw new NullReferenceException("此处不能传递为空的DBAgent对像");
            SqlDataReader reader = null;
            try
            {
                // No condition is cleared here, so the statistics cover only rows matching
                // conditions set beforehand on the accessor or agent.
                createStatisticsFieldFromData(pStatisticsName);

                int ri = 1;//控制间隔读取的参数，如果count数超出了mIntervalReadMost 读取的节距就需要要加大
                if (mMgr.mIntervalReadMost > 0)
                {
                    int count = mMgr.mDBAgent.getCount();
                    if (count > mMgr.mIntervalReadMost)
                    {
                        ri = Convert.ToInt32(Math.Round(Convert.ToDouble(count / mMgr.mIntervalReadMost)));
                    }

                }
                reader = mMgr.mDBAgent.read(mMgr.mTableName) as SqlDataReader;
                return readFromReader(reader, ri,pStatisticsName);

            }
            finally
            {
                //释放Agent执行体
                mMgr.mDBAgent.closeReader(reader);
            }
        }





        /// <summary>
        /// 采用外部条件获得统计信息表的
        /// </summary>
        /// <param name="pStatisticsName">统计名称</param>
        /// <returns></returns>
        public override System.Data.DataTable getTableByOuterCondition(string pStatisticsName="")
        {
            if (mMgr.mDBAgent == null) throw new NullReferenceException("此处不能传递为空的DBAgent对像");

            createStatisticsFieldFromData(pStatisticsName);

            // Returns the statistics straight from the agent's select as a DataTable, with no
            // interval sampling.
            return mMgr.mDBAgent.select(mMgr.mTableName);
        }


       
    }
}

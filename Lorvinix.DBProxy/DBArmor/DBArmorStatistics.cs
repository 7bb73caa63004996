/*
 * Builds aggregate queries for entity type T and reads their result rows back into T objects. A
 * property takes part only if it has both DBStatisticsAttribute and DBFieldAttribute; the
 * statistics attribute whose name matches the requested name adds an aggregate column to mMgr's
 * agent, and a DBOrderAttribute adds ordering. The statisticsTo methods set up the conditions and
 * select list, then copy the aggregated rows into another table with a select-and-insert.
 * getTableByCondition resets the conditions and hands off to the subclass's
 * getTableByOuterCondition. loadFromReader maps the same properties from one reader row onto a
 * fresh entity.
 */
using System;
using System.Collections.Generic;
using System.Reflection;
using System.Data;

namespace Lorvinix.DBProxy.DBArmor
{
    public abstract class DBArmorStatistics<T> where T : EntityBase, new()
    {
        /// <summary>
        /// Every non-abstract method here dereferences this manager, so a subclass must assign it
        /// first. Its agent's table name, select list and conditions are shared state that persists
        /// between calls.
        /// </summary>
        protected DbArmorBase<T> mMgr;

        #region 抽象方法
        public abstract List<T> getListByOuterCondition(string pStatisticsName = "");

        public abstract List<T> getAllList(string pStatisticsName = "");

        public abstract DataTable getTableByOuterCondition(string pStatisticsName);
        #endregion

        #region 接口方法

        /// <summary>
        /// Keeps whatever conditions are already on mMgr; only the target table and the select list
        /// are reset before the aggregate columns are rebuilt.
        /// </summary>
        public virtual void statisticsToByOuterCondition(String pTableName, String pStatisticsName)
        {
            mMgr.mDBAgent.objectName = mMgr.mTableName;
            mMgr.mDBAgent.clearSelect();

            //简单统计处理
            createStatisticsFieldFromData(pStatisticsName);

            //选择插入
            mMgr.mDBAgent.selectAndInsertTo(pTableName);
        }

        /// <summary>
        /// With an empty condition name the existing conditions are kept. Otherwise they are
        /// cleared and replaced by the named predefined condition.
        /// </summary>
        public virtual void statisticsToByCondition(String pTableName, String pStatisticsName, string pConditionName)
        {
            //2014-03-31去掉clear,可能会清除不相关条件
            if (!String.IsNullOrEmpty(pConditionName))
            {
                //增加条件
                mMgr.clearCondition();
                mMgr.addDefindCondition(pConditionName);
            }

            mMgr.mDBAgent.objectName = mMgr.mTableName;
            mMgr.mDBAgent.clearSelect();

            //简单统计处理
            createStatisticsFieldFromData(pStatisticsName);

            //选择插入
            mMgr.mDBAgent.selectAndInsertTo(pTableName);
        }

        public DataTable getTableByCondition(String pStatisticsName, String pConditionName)
        {
            // Unlike statisticsToByCondition, conditions are cleared even when no name is given,
            // so an empty name aggregates over all rows.
            mMgr.clearCondition();
            if (!String.IsNullOrEmpty(pConditionName))
            {
                mMgr.addDefindCondition(pConditionName);
            }
            
            DataTable dt = new DataTable();

            return getTableByOuterCondition(pStatisticsName);
        }

        /// <summary>
        /// 获取当前查询条件下的所有数据的统计汇总,
        /// 2015-07-17 修复调用bug
        /// getTableByOuterCondition
        /// </summary>
        /// <returns></returns>
        public DataTable getTableByOuterCondition()
        {
            return getTableByOuterCondition("");
        }
        #endregion

        #region 内部方法
        internal void createStatisticsFieldFromData(String pStatisticsName)
        {
            Type t = typeof(T);
            PropertyInfo[] ps = t.GetProperties();
            if (ps == null || ps.Length == 0)
            {
                return;
            }
            // The select list is cleared here so repeated calls do not pile up aggregate columns.
            mMgr.mDBAgent.clearSelect();
            //设置选择字段
            foreach (PropertyInfo p in ps)
            {
                // Properties with only DBFieldAttribute are skipped, so plain columns never enter
                // a statistics query.
                if (p.IsDefined(typeof(DBStatisticsAttribute), true) && p.IsDefined(typeof(DBFieldAttribute), true))
                {
                    DBFieldAttribute fieldAttr = System.Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    //不支持transient属性所以加了下面的检测
                    if (fieldAttr != null)
                    {
                        string colName = fieldAttr.mDBFiledName;
                        // For example, an unnamed DBField on a property called Amount makes the
                        // column "Amount".
                        if (String.IsNullOrEmpty(colName))
                        {
                            colName = p.Name;
                        }
                        Attribute[] atrs = Attribute.GetCustomAttributes(p, typeof(DBStatisticsAttribute));
                        foreach (Attribute atr in atrs)
                        {
                            DBStatisticsAttribute statistics = atr as DBStatisticsAttribute;
                            // Only the first attribute whose name matches is used. A property with
                            // SUM under "daily" and COUNT under "" adds only SUM when "daily" is
                            // requested.
                            if (statistics.mStatisticsName == pStatisticsName)
                            {
                                mMgr.mDBAgent.addSelectStatistics(colName, statistics.mStatistics);
                                break;
                            }
                        }
                        // Ordering is added for every qualifying property, even one whose
                        // statistics attributes all failed to match the name.
                        DBOrderAttribute da = Attribute.GetCustomAttribute(p, typeof(DBOrderAttribute)) as DBOrderAttribute;
                        if (da != null)
                        {
                            mMgr.mDBAgent.addOrderInternal(colName, da.mASC, da.mIndex);
                        }
                    }
                }
            }
        }
        //2014-11-18 主要是加载统计对像
        internal T loadFromReader(IDataReader reader, int row, string pStatisticsName = "")
        {
            T item = mMgr.getEmptyData(null);
            Type t = typeof(T);
            PropertyInfo[] ps = t.GetProperties();
            if (ps == null || ps.Length == 0)
            {
                // Unlike createStatisticsFieldFromData, which simply returns, a type without
                // public properties is an error here.
                throw new Exception("数据类型不对,无法从数据库读取值");
            }
            foreach (PropertyInfo p in ps)
            {
                if (p.IsDefined(typeof(DBStatisticsAttribute), true) && p.IsDefined(typeof(DBFieldAttribute), true))
                {
                    DBFieldAttribute fieldAttr = Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (fieldAttr != null)
                    {
                        //先取出字段名称
                        string colName = fieldAttr.mDBFiledName;
                        if (String.IsNullOrEmpty(colName))
                        {
                            colName = p.Name;
                        }
                        Attribute[] atrs = Attribute.GetCustomAttributes(p, typeof(DBStatisticsAttribute));
                        foreach (Attribute atr in atrs)
                        {
                            DBStatisticsAttribute statistics = atr as DBStatisticsAttribute;
                            if (statistics.mStatisticsName == pStatisticsName)
                            {
                                // A database null leaves the property at the value produced by
                                // getEmptyData.
                                if (!reader.IsDBNull(reader.GetOrdinal(colName)))
                                {
                                    if (statistics.mStatistics == EMSelectStatistics.COUNT)
                                    {
                                        //在数据实体中加入mRowCount同时也将继续支持外部属性赋值方式
                                        if (p.PropertyType == typeof(int) || p.PropertyType == typeof(short) || p.PropertyType == typeof(long))
                                        {
                                            p.SetValue(item, Convert.ChangeType(reader.GetValue(reader.GetOrdinal(colName)), p.PropertyType), null);
                                        }
                                        else
                                        {
                                            item.mRowCount = Convert.ToInt32(reader.GetValue(reader.GetOrdinal(colName)));
                                        }
                                    }
                                    else
                                    {
                                        p.SetValue(item, reader.GetValue(reader.GetOrdinal(colName)), null);
                                    }

                                }
                                // The loop stops after the first matching attribute even when its
                                // value was null, mirroring the column selection.
                                break;//break事件List
                            }
                        }
                    }
                }
            }

            // The item is stamped with its row index and marked Unchanged, so freshly loaded
            // results do not look like pending edits.
            if (item != null)
            {
                EntityBase itemBase = item as EntityBase;
                itemBase.mRowIndex = row;
                itemBase.mRowState = DataRowState.Unchanged;
            }
            return item;
        }
        #endregion
    }
}

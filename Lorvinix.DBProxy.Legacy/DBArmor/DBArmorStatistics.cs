/*
 * Builds aggregate SELECT statements for an entity type from attributes on its properties and maps
 * the result rows back into entities. createStatisticsFieldFromData adds one statistic, plus an
 * optional sort key, for each property that carries both DBStatistics and DBField and whose
 * statistic name matches. loadFromReader reads those same columns back by the same field names.
 * The statisticsTo methods point the shared agent in mMgr at the entity's table, rebuild the
 * select list and copy the result into another table. The abstract readers are left to a
 * database-specific subclass, and because conditions live on mMgr, the ...ByCondition methods
 * decide whether to replace them first.
 */
using System;
using System.Reflection;
using System.Collections.Generic;
using System.Data;


namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 数据统计基类。
    /// 基于DBArmorBase派生而来
    /// 统计对象，类和成员都必须使用DBStatistics特性表面是做统计的属性
    /// </summary>
    public abstract class DBArmorStatistics<T> where T : EntityBase, new()
    {
        /// <summary>
        /// Accessor whose agent (mDBAgent), table name and condition list every method here reads
        /// and changes; a subclass must set it before any call, as the SQL Server subclass does in
        /// its constructor.
        /// </summary>
        protected DbArmorBase<T> mMgr;
        /// <summary>
        /// 根据启事资料的条件，执行统计式的语法来获得数据统计行
        /// </summary>
        /// <param name="pStatisticsName">统计名称</param>
        /// <returns>该统计语句的数据集</returns> 
        public abstract List<T> getListByOuterCondition(string pStatisticsName = "");


        public abstract List<T> getAllList(string pStatisticsName = "");



        /// <summary>
        /// 同上，但是使用表中的外部条件
        /// </summary>
        /// <param name="pStatisticsName"></param>
        /// <returns></returns>
        public abstract DataTable getTableByOuterCondition(string pStatisticsName);




        /// <summary>
        /// 根据压条件来获统计数据写入另反对去
        /// </summary>
        /// <param name="pTableName">写入数据目标表</param>
        /// <param name="pStatisticsName">统计设置名称</param>
        public virtual void statisticsToByOuterCondition(string pTableName, string pStatisticsName)
        {
            // The agent is shared through mMgr, so its target object is reset to this entity's
            // table on every call rather than assumed.
            mMgr.mDBAgent.objectName = mMgr.mTableName;
            mMgr.mDBAgent.clearSelect();
            createStatisticsFieldFromData(pStatisticsName);
            // Runs the built statistics select and writes its rows into pTableName; this method
            // leaves whatever conditions are already set on mMgr untouched.
            mMgr.mDBAgent.selectAndInsertTo(pTableName);
        }


        public virtual void statisticsToByCondition(string pTableName, string pStatisticsName, string pConditionName)
        {

            // An empty condition name keeps the conditions already set on mMgr, so the call then
            // behaves like statisticsToByOuterCondition; a non-empty name replaces them with that
            // single named condition.
            if (!string.IsNullOrEmpty(pConditionName))
            {
                mMgr.clearCondition();
                mMgr.addDefindCondition(pConditionName);
            }


            mMgr.mDBAgent.objectName = mMgr.mTableName;
            mMgr.mDBAgent.clearSelect();
            createStatisticsFieldFromData(pStatisticsName);
            mMgr.mDBAgent.selectAndInsertTo(pTableName);
        }



        public DataTable getTableByCondition(string pStatisticsName, string pConditionName)
        {
            // Unlike statisticsToByCondition, conditions are always cleared here, so an empty
            // pConditionName gives statistics with no condition at all rather than under earlier
            // ones.
            mMgr.clearCondition();
            if (!string.IsNullOrEmpty(pConditionName))
            {
                mMgr.addDefindCondition(pConditionName);
            }

            DataTable _dateTable = new DataTable();

            // Delegates to the subclass reader, which builds the select from pStatisticsName under
            // the condition just set.
            return getTableByOuterCondition(pStatisticsName);
        }


        public DataTable getTableByOuterCondition()
        {
            // The empty statistic name matches only DBStatistics attributes declared without a
            // name.
            return getTableByOuterCondition(string.Empty);
        }



        /// <summary>
        /// 根据统计的名称，创建Agent的统计语句
        /// </summary>
        /// <param name="pStatisticsName">指定的名称</param>
        internal void createStatisticsFieldFromData(string pStatisticsName)
        {
            // Properties are scanned in the order GetProperties returns them, which is also the
            // order in which statistic columns and sort keys are added.
            PropertyInfo[] propertys = typeof(T).GetProperties();
            if (propertys == null || propertys.Length == 0) return;
            // Clears again so that direct callers, such as the subclass readers, also start from
            // an empty select list.
            mMgr.mDBAgent.clearSelect();
            foreach (PropertyInfo p in propertys)
            {
                if (p.IsDefined(typeof(DBStatisticsAttribute), true) && p.IsDefined(typeof(DBFieldAttribute), true))
                {
                    DBFieldAttribute field = Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (field != null)
                    {
                        string filedName = field.mDBFiledName;
                        // The column falls back to the property name, e.g. [DBField] on Total with
                        // no database name selects the column Total.
                        if (string.IsNullOrEmpty(filedName)) filedName = p.Name;
                        //添加统计项
                        foreach (Attribute att in Attribute.GetCustomAttributes(p, typeof(DBStatisticsAttribute)))
                        {
                            DBStatisticsAttribute sattr = att as DBStatisticsAttribute;
                            // Only the first DBStatistics whose name equals pStatisticsName is
                            // used; a property with SUM under "" and COUNT under "A" contributes
                            // SUM for the empty name, COUNT for "A" and nothing for any other
                            // name.
                            if (sattr.mStatisticsName == pStatisticsName)
                            {
                                mMgr.mDBAgent.addSelectStatistics(filedName, sattr.mStatistics);
                                break;
                            }
                        }
                        //添加排序条件
                        DBOrderAttribute order = Attribute.GetCustomAttribute(p, typeof(DBOrderAttribute)) as DBOrderAttribute;
                        // The sort key is added for every property with both attributes, even when
                        // none of its statistics matched pStatisticsName.
                        if (order != null)
                        {
                            mMgr.mDBAgent.addOrder(filedName, order.mASC, order.mIndex);
                        }

                    }
                }
            }
        }


        /// <summary>
        /// Builds one entity from the reader's current row, filling only properties whose
        /// DBStatistics name matches pStatisticsName, and looks each column up with GetOrdinal
        /// under the same field name the select was built with.
        /// </summary>
        internal T loadFromReader(IDataReader reader, int row, string pStatisticsName = "")
        {
            // Starts from the accessor's empty entity, so a property with no matching statistic or
            // a NULL column keeps the value the empty entity had.
            T _data = mMgr.getEmptyData(null);

            PropertyInfo[] propertys = typeof(T).GetProperties();
            // Throws here, whereas createStatisticsFieldFromData simply returns for a type with no
            // properties.
            if (propertys == null || propertys.Length == 0) throw new Exception("数据类型不对,无法从数据库读取值");

            foreach (PropertyInfo p in propertys)
            {
                if (p.IsDefined(typeof(DBStatisticsAttribute), true) && p.IsDefined(typeof(DBFieldAttribute), true))
                {
                    DBFieldAttribute field = Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (field != null)
                    {
                        string filedName = field.mDBFiledName;
                        if (string.IsNullOrEmpty(filedName)) filedName = p.Name;
                        //添加统计项
                        foreach (Attribute att in Attribute.GetCustomAttributes(p, typeof(DBStatisticsAttribute)))
                        {
                            DBStatisticsAttribute sattr = att as DBStatisticsAttribute;
                            if (sattr.mStatisticsName == pStatisticsName)
                            {
                                // A NULL column leaves the loop before any assignment, so the
                                // property is not set.
                                if (reader.IsDBNull(reader.GetOrdinal(filedName))) break;
                                //注意，如果和计数，或者是总和，pRowCount的值会被复制，实体的
                                if (sattr.mStatistics == EMSelectStatistics.COUNT)
                                {
                                    //如果根据字段统计项目，类型兼容就直接赋值
                                    if (p.PropertyType == typeof(int) || p.PropertyType == typeof(Int16) || p.PropertyType == typeof(Int64))
                                        p.SetValue(_data, Convert.ChangeType(reader.GetValue(reader.GetOrdinal(filedName)), p.PropertyType), null);
                                    else
                                        _data.mRowCount = Convert.ToInt32(reader.GetValue(reader.GetOrdinal(filedName)));

                                }
                                else
                                    p.SetValue(_data, reader.GetValue(reader.GetOrdinal(filedName)), null);
                                // A COUNT into a non-integer property goes to mRowCount; an int,
                                // int16 or int64 property is assigned the reader value converted
                                // to the property's type.
                                break;
                            }
                        }
                    }
                }
            }

            if (_data != null)
            {
                EntityBase _obj = (EntityBase)_data;
                // The caller's row number is stored and the state is forced to Unchanged after all
                // SetValue calls, so whatever state the property setters left does not mark a
                // freshly loaded row as changed.
                _obj.mRowIndex = row;
                _obj.mRowState = DataRowState.Unchanged;
            }


            return _data;
        }




    }

}

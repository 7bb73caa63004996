/*
 * Turns statistics attributes on an entity type's public properties into aggregate select fields
 * and ordering on the manager's DB agent. It then either copies the aggregated rows into another
 * table or maps result rows back into entity objects. Every method works through mMgr, whose agent
 * keeps its select fields and conditions between calls, so createStatisticsFieldFromData must
 * build the select list before the agent runs its query. A statistics name picks which of a
 * property's DBStatistics attributes applies, and the empty name is the default set. Subclasses
 * supply the reading methods and set mMgr.
 */
using Lorvinix.Contracts.DBProxy.V1;
using Lorvinix.ShareModule;
using System;
using System.Collections.Generic;
using System.Data;
using System.Reflection;

namespace Lorvinix.DBProxy.DBArmor
{
    public abstract class DBArmorStatistics<T> where T : EntityBase, new()
    {
        /// <summary>
        /// Manager whose DB agent, table name and condition helpers the methods here use; a
        /// subclass assigns it in its constructor, and nothing here checks it for null.
        /// </summary>
        protected DbArmorBase<T> mMgr;

        public abstract List<T> getListByOuterCondition(string pStatisticsName = "");

        public abstract List<T> getAllList(string pStatisticsName = "");

        public abstract DataTable getTableByOuterCondition(string pStatisticsName);

        /// <summary>
        /// 统计至其他的表，可用于复合表里指定统计表。将指定的同时在该类里定义好的数据库字段提到外部的表里。
        /// </summary>
        /// <param name="pTableName"></param>
        /// <param name="pStatisticsName"></param>
        public virtual void statisticsToByOuterCondition(string pTableName, string pStatisticsName)
        {
            // The source object is set to the manager's own table before the select list is
            // rebuilt; the conditions the agent already holds are not touched by this method.
            mMgr.mDBAgent.objectName = mMgr.mTableName;
            mMgr.mDBAgent.clearSelect();
            createStatisticsFieldFromData(pStatisticsName);
            mMgr.mDBAgent.selectAndInsertTo(pTableName);
        }

        public virtual void statisticsToByCondition(string pTableName, string pStatisticsName, string pConditionName)
        {
            // Unlike getTableByCondition, an empty pConditionName leaves the agent's existing
            // conditions in place instead of clearing them; a non-empty one clears them and adds
            // only the named condition.
            if (!string.IsNullOrEmpty(pConditionName))
            {
                mMgr.clearDBAgentCondition();
                mMgr.addNameDefindCondition(pConditionName);
            }
            mMgr.mDBAgent.objectName = mMgr.mTableName;
            mMgr.mDBAgent.clearSelect();
            createStatisticsFieldFromData(pStatisticsName);
            mMgr.mDBAgent.selectAndInsertTo(pTableName);
        }

        /// <summary>
        /// 获得统计表中数据
        /// </summary>
        /// <param name="pConditionName">数据过滤条件</param>
        /// <returns></returns>
        public DataTable getTableByCondition(string pStatisticsName, string pConditionName)
        {
            // Conditions are always cleared here, so an empty pConditionName gives an unfiltered
            // query; the abstract overload then builds the statistics fields and runs the select.
            mMgr.clearDBAgentCondition();
            if (!string.IsNullOrEmpty(pConditionName))
            {
                mMgr.addNameDefindCondition(pConditionName);
            }
            DataTable table = new DataTable();
            table = getTableByOuterCondition(pStatisticsName);
            return table;
        }

        /// <summary>
        /// Runs the abstract overload with the default, empty statistics name and whatever
        /// conditions the agent already holds.
        /// </summary>
        public DataTable getTableByOuterCondition()
        {
            DataTable table = new DataTable();
            table = getTableByOuterCondition("");
            return table;
        }

        /// <summary>
        /// 根据属性上附加的统计信息产生统计字段。
        /// 以及ORDER信息。
        /// </summary>
        internal void createStatisticsFieldFromData(string pStatisticsName)
        {
            // A type with no public properties adds nothing and leaves the agent's select list
            // untouched.
            Type type = typeof(T);
            PropertyInfo[] props = type.GetProperties();
            if (props == null || props.Length == 0)
            {
                return;
            }

            // Earlier select fields are dropped so that only this statistics set is selected.
            mMgr.mDBAgent.clearSelect();
            foreach (PropertyInfo item in props)
            {
                // Only properties carrying both a statistics attribute and a field attribute take
                // part; the column name falls back to the property name when the field attribute
                // gives none.
                if (item.IsDefined(typeof(DBStatisticsAttribute), true) && item.IsDefined(typeof(DBFieldAttribute), true))
                {
                    DBFieldAttribute fieldMember = Attribute.GetCustomAttribute(item, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (fieldMember != null)
                    {
                        string memberName = fieldMember.mDBFiledName;
                        if (string.IsNullOrEmpty(memberName))
                        {
                            memberName = item.Name;
                        }

                        Attribute[] statistics = Attribute.GetCustomAttributes(item, typeof(DBStatisticsAttribute));
                        // Only the first attribute whose name equals pStatisticsName is used; e.g.
                        // a property tagged sum for "daily" and count for "" gets sum when called
                        // with "daily", count when called with "", and no field for any other
                        // name.
                        foreach (Attribute tempAttribute in statistics)
                        {
                            DBStatisticsAttribute tempsta = tempAttribute as DBStatisticsAttribute;
                            if (tempsta.mStatisticsName == pStatisticsName)
                            {
                                mMgr.mDBAgent.addSelectStatistics(memberName, tempsta.mStatistics);
                                break;
                            }
                        }
                        // Ordering is added for every property with both attributes, even when
                        // none of its statistics matched the name.
                        DBOrderAttribute orderMember = Attribute.GetCustomAttribute(item, typeof(DBOrderAttribute)) as DBOrderAttribute;
                        if (orderMember != null)
                        {
                            mMgr.mDBAgent.addOrderInternal(memberName, orderMember.mASC, orderMember.mIndex);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Builds one entity from the reader's current row using the same attribute matching as
        /// createStatisticsFieldFromData, so each matched column must be in the result under the
        /// same name; row is stored as mRowIndex.
        /// </summary>
        internal T loadFromReader(System.Data.IDataReader reader, int row, string pStatisticsName = "")
        {
            T cur = mMgr.getEmptyData(null);
            Type type = typeof(T);
            PropertyInfo[] props = type.GetProperties();
            // Unlike the field builder, which just returns, an entity type without public
            // properties is an error here.
            if (props == null || props.Length == 0)
            {
                throw new Exception("The data type is incorrect. The value cannot be read from the database");
            }
            foreach (PropertyInfo propItem in props)
            {
                if (propItem.IsDefined(typeof(DBStatisticsAttribute), true) && propItem.IsDefined(typeof(DBFieldAttribute), true))
                {
                    DBFieldAttribute fieldMember = Attribute.GetCustomAttribute(propItem, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (fieldMember != null)
                    {
                        string memberName = fieldMember.mDBFiledName;
                        if (string.IsNullOrEmpty(memberName))
                        {
                            memberName = propItem.Name;
                        }
                        Attribute[] statistics = Attribute.GetCustomAttributes(propItem, typeof(DBStatisticsAttribute));
                        foreach (Attribute tempAttribute in statistics)
                        {
                            DBStatisticsAttribute tempsta = tempAttribute as DBStatisticsAttribute;
                            if (tempsta.mStatisticsName == pStatisticsName)
                            {
                                // A NULL aggregate leaves the property at the value getEmptyData
                                // gave it; the break below still ends the search, so later
                                // attributes of that property are not tried.
                                if (!reader.IsDBNull(reader.GetOrdinal(memberName)))
                                {
                                    // A count goes into an int, short or long property; on any
                                    // other property type the count is kept in mRowCount and the
                                    // property itself stays unset.
                                    if (tempsta.mStatistics == EMSelectStatistics.count)
                                    {
                                        if (propItem.PropertyType == typeof(int) || propItem.PropertyType == typeof(short) || propItem.PropertyType == typeof(long))
                                        {
                                            // The raw value is converted to the property type
                                            // before it is handed to SetValue.
                                            propItem.SetValue(cur, Convert.ChangeType(reader.GetValue(reader.GetOrdinal(memberName)), propItem.PropertyType), null);
                                        }
                                        else
                                        {
                                            cur.mRowCount = Convert.ToInt32(reader.GetValue(reader.GetOrdinal(memberName)));
                                        }
                                    }
                                    else
                                    {
                                        PropertyInfoHelper.writePropertyValue(propItem, cur, reader.GetValue(reader.GetOrdinal(memberName)));
                                    }
                                }
                                break;
                            }
                        }
                    }
                }
            }
            // The entity is marked Unchanged so it counts as freshly loaded data rather than an
            // edit.
            if (cur != null)
            {
                cur.mRowIndex = row;
                cur.mRowState = DataRowState.Unchanged;
            }
            return cur;
        }
    }

    /// <summary>
    /// AllowMultiple lets one property carry several statistics, each under its own statistics
    /// name; the default empty name matches calls that pass no name.
    /// </summary>
    [AttributeUsage(AttributeTargets.Field | AttributeTargets.Property, AllowMultiple = true, Inherited = true)]
    public class DBStatisticsAttribute : Attribute
    {
        public EMSelectStatistics mStatistics { set;get; }
        public string mStatisticsName = "";
        public DBStatisticsAttribute(EMSelectStatistics pStatistics, string pStatisticsName = "")
        {
            this.mStatistics = pStatistics;
            this.mStatisticsName = pStatisticsName;
        }
    }
}

/*
 * Keeps extra query settings for a SqlAgent subclass. addSetupCondition fills a ConditionParameter
 * and registers it through addConditionBase, while the special-condition methods store
 * SpecialConditionData entries in a Hashtable keyed by conditionPoint. Whichever method touches
 * the table first creates it, and getSpecialCondition hands out that same instance, so changes
 * made through it are seen by this object.
 */
using System.Collections;

using Lorvinix.ShareModuleV103;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// SQLConditionApplication 的摘要说明。
    /// </summary>
    public class SpecialConditionData
    {
        /// <summary>
        /// Copied from the method argument and also used as the Hashtable key.
        /// </summary>
        public int conditionPoint;
        public string fieldName = string.Empty;
        public string defaultValue = string.Empty;
        public string lable = string.Empty;
        public bool isNeed = false;
        public SpecialConditionData()
        {
        }
    }

    public class SqlConditionApplication: SqlAgent
    {
        private Hashtable mySpecialConditionSetupList;
        public SqlConditionApplication()
        {
        }
        /// <summary>
        /// Returns whatever addConditionBase reports for the new condition; the condition type is
        /// set to Condition here.
        /// </summary>
        public bool addSetupCondition(string strName, object objValue, CompareType compareType, LogicType logicType, string strMsg, bool need, int resourceID,object argument)
        {
            ConditionParameter cond = new ConditionParameter(this);
            cond.Name = strName;
            cond.mValue1 = objValue;
            cond.Compare = compareType;
            cond.Logic = logicType;
            cond.Message = strMsg;
            cond.ResourceID = resourceID;
            cond.mConditionType = ConditionParameterType.Condition;
            cond.Need = need;
            cond.Argument = argument;
            return addConditionBase(cond);
        }

        #region 扩展方法，关于特殊条件
        public void addSpecialCondition(int conditionPoint, string fieldName)
        {
            // Shortcut with an empty default value and isNeed false; the label stays empty.
            addSpecialConditionC(conditionPoint, fieldName, string.Empty,false);
        }
        public void addSpecialConditionB(int conditionPoint, string fieldName, string defaultValue)
        {
            addSpecialConditionC(conditionPoint, fieldName, defaultValue,false);
        }
        public void addSpecialConditionC(int conditionPoint, string fieldName, string defaultValue,bool isNeed)
        {
            if (mySpecialConditionSetupList == null)
            {
                mySpecialConditionSetupList = new Hashtable();
            }
            SpecialConditionData cond = new SpecialConditionData();
            cond.conditionPoint = conditionPoint;
            cond.defaultValue = defaultValue;
            cond.fieldName = fieldName;
            cond.isNeed = isNeed;
            // Hashtable.Add throws ArgumentException when conditionPoint is already present, so
            // each point can be set up only once.
            mySpecialConditionSetupList.Add(conditionPoint, cond);
        }
        public void addSpecialConditionD(int conditionPoint, string fieldName, string defaultValue, bool isNeed, string lable)
        {
            if (mySpecialConditionSetupList == null)
            {
                mySpecialConditionSetupList = new Hashtable();
            }
            SpecialConditionData cond = new SpecialConditionData();
            cond.conditionPoint = conditionPoint;
            cond.defaultValue = defaultValue;
            cond.fieldName = fieldName;
            cond.isNeed = isNeed;
            cond.lable = lable;
            // Same as addSpecialConditionC plus a label; a duplicate conditionPoint throws here as
            // well.
            mySpecialConditionSetupList.Add(conditionPoint, cond);
        }
        public Hashtable getSpecialCondition()
        {
            if(mySpecialConditionSetupList == null)
            {
                // Creating the table here means callers get an empty table, not null, even before
                // any condition was added.
                mySpecialConditionSetupList = new Hashtable();
            }
            return mySpecialConditionSetupList;
        }
        #endregion
    }
}

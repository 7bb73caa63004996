/*
 * Adds two condition stores to SqlAgent. addSetupCondition fills a ConditionParameter built with
 * this agent, marks it as valueBase, and hands it to addConditionBase. The addSpecialCondition
 * variants instead keep SpecialConditionData records in a private Hashtable keyed by
 * conditionPoint. That table is created on first use and is returned live by getSpecialCondition
 * for other code to read.
 */
using System;
using Lorvinix.ShareModule;
using System.Collections;
using Lorvinix.Contracts.DBProxy.V1;
using Lorvinix.Contracts.Share;

namespace Lorvinix.DBProxy
{ 
    /// <summary>
    /// Plain record for one special condition. Its defaults (empty strings, 0, false) remain for
    /// any value its add method does not set; for example, lable stays empty unless
    /// addSpecialConditionD is used.
    /// </summary>
    public class SpecialConditionData
    {
        /// <summary>
        /// 字段名
        /// </summary>
        public String fieldName = string.Empty;
        /// <summary>
        /// 条件点
        /// </summary>
        public int conditionPoint = 0;
        /// <summary>
        /// 默认值
        /// </summary>
        public String defaultValue = string.Empty;
        /// <summary>
        /// 是否必须
        /// </summary>
        public bool isNeed = false;
        /// <summary>
        ///标志
        /// </summary>
        public String lable = string.Empty;
    }



    /// <summary>
    /// SQL应用支持类型
    /// </summary>
    public class SqlConditionApplication : SqlAgent
    {
        /// <summary>
        /// Keyed by the boxed int conditionPoint; stays null until an add or getSpecialCondition
        /// first needs it.
        /// </summary>
        private Hashtable mySpecialConditionSetupList;

        /// <summary>
        /// 构造函数
        /// </summary>
        public SqlConditionApplication()
        {
        }

        #region 应用性质的条件设置

        /// <summary>
        /// 添加一个查询条件
        /// </summary>
        /// <param name="strName"></param>
        /// <param name="objValue"></param>
        /// <param name="compareType"></param>
        /// <param name="logicType"></param>
        /// <param name="strMsg"></param>
        /// <param name="need"></param>
        /// <param name="resourceID">该条件在中文语言包里的资源ID</param>
        /// <returns></returns>
        public bool addSetupCondition(string strName, Object objValue, CompareType compareType, LogicType logicType, string strMsg, bool need, int resourceID, object argument)
        {
            ConditionParameter myConditionSetup = new ConditionParameter(this);

            myConditionSetup.Name = strName;
            myConditionSetup.mValue1 = objValue;
            myConditionSetup.Compare = compareType;
            myConditionSetup.Logic = logicType;
            myConditionSetup.Message = strMsg;
            myConditionSetup.ResourceID = resourceID;
            myConditionSetup.mConditionType = ConditionParameterType.valueBase;
            myConditionSetup.Need = need;
            myConditionSetup.Argument = argument;

            // The bool is whatever addConditionBase reports; this method adds no check of its own.
            return addConditionBase(myConditionSetup);
        }
        #endregion

        #region 特殊条件设置接口

        /// <summary>
        /// 添加一个特殊条件(值为空)
        /// </summary>
        /// <param name="conditionPoint"></param>
        /// <param name="fieldName"></param>
        public void addSpecialCondition(int conditionPoint, string fieldName)
        {
            // Adds an empty default, not required. Both shorter variants route through
            // addSpecialConditionC, so they share its duplicate-key rule.
            addSpecialConditionC(conditionPoint, fieldName, String.Empty, false);
        }

        /// <summary>
        /// 添加一个特殊条件
        /// </summary>
        /// <param name="conditionPoint"></param>
        /// <param name="fieldName"></param>
        /// <param name="defaultValue"></param>
        public void addSpecialConditionB(int conditionPoint, String fieldName, String defaultValue)
        {
            addSpecialConditionC(conditionPoint, fieldName, defaultValue, false);
        }

        /// <summary>
        /// 添加一个特殊条件
        /// </summary>
        /// <param name="conditionPoint"></param>
        /// <param name="fieldName"></param>
        /// <param name="defaultValue"></param>
        /// <param name="isNeed"></param>
        public void addSpecialConditionC(int conditionPoint, String fieldName, String defaultValue, bool isNeed)
        {
            if (mySpecialConditionSetupList == null)
            {
                mySpecialConditionSetupList = new Hashtable();
            }
            SpecialConditionData myConditionSetup = new SpecialConditionData();
            myConditionSetup.conditionPoint = conditionPoint;
            myConditionSetup.defaultValue = defaultValue;
            myConditionSetup.fieldName = fieldName;
            myConditionSetup.isNeed = isNeed;
            // Hashtable.Add throws ArgumentException if the conditionPoint is already present, so
            // each point can be registered only once. An existing entry can only be changed
            // through the table returned by getSpecialCondition.
            mySpecialConditionSetupList.Add(conditionPoint, myConditionSetup);
        }

        /// <summary>
        /// 添加一个特殊条件
        /// </summary>
        /// <param name="conditionPoint"></param>
        /// <param name="fieldName"></param>
        /// <param name="defaultValue"></param>
        /// <param name="isNeed"></param>
        /// <param name="lable"></param>
        public void addSpecialConditionD(int conditionPoint, String fieldName, String defaultValue, bool isNeed, string lable)
        {
            // Builds its own record instead of calling addSpecialConditionC, which adds the record
            // before a lable could be set. The lazy creation and duplicate rule are the same.
            if (mySpecialConditionSetupList == null)
            {
                mySpecialConditionSetupList = new Hashtable();
            }
            SpecialConditionData myConditionSetup = new SpecialConditionData();
            myConditionSetup.conditionPoint = conditionPoint;
            myConditionSetup.defaultValue = defaultValue;
            myConditionSetup.fieldName = fieldName;
            myConditionSetup.isNeed = isNeed;
            myConditionSetup.lable = lable;
            mySpecialConditionSetupList.Add(conditionPoint, myConditionSetup);
        }

        /// <summary>
        /// 获得一个条件
        /// </summary>
        /// <returns></returns>
        public Hashtable getSpecialCondition()
        {
            // Creating the table here means callers never get null, even before any add. The
            // returned Hashtable is the agent's own, so changes made through it affect later adds:
            // removing point 3 lets addSpecialConditionC register 3 again.
            if (mySpecialConditionSetupList == null)
            {
                mySpecialConditionSetupList = new Hashtable();
            }
            return mySpecialConditionSetupList;
        }
        #endregion
    }
    
}

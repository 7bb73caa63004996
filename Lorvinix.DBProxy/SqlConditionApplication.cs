/*
 * Collects query conditions for a statement builder derived from SqlAgent. Ordinary conditions go
 * through addSetupCondition into the base class via addConditionBase. Special conditions are kept
 * separately in a Hashtable keyed by their condition row position. addSpecialCondition and
 * addSpecialConditionB forward to addSpecialConditionC, and addSpecialConditionD also sets a
 * label. Each of these creates the table lazily, and getSpecialCondition hands that same table
 * back to callers.
 */
using System.Data.SqlClient;
using System.Collections;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// Plain record of one special condition, built only by addSpecialConditionC and
    /// addSpecialConditionD and stored under its conditionPoint.
    /// </summary>
    public class SpecialConditionData
    {
        public string fieldName = string.Empty;//字段的物理名称

        /// <summary>
        /// Also serves as the Hashtable key, so two special conditions cannot share one position.
        /// </summary>
        public int conditionPoint = 0;            //条件行位置

        public string defaultValue = string.Empty;//缺省的取值


        public bool isNeed = false;       //是否是必须输入条件的一方

        public string lable = string.Empty; //前置标签的内容
    }

    /// <summary>
    /// 补充在建立条件方式上的处理。强化了条件建立方面的功能
    /// 该类专用于处理 Sql Server语句条件的逻辑组合、排列  !!!
    /// 从该类开始实现表名的带入处理
    /// 鉴于ODBC基本上tsql可以源代码级的使用，对ODBC的支持暂时不提
    /// </summary>
    public class SqlConditionApplication : SqlAgent
    {
        //最后带入的特殊的条件
        private Hashtable mySpecialConditionSetupList;

        public SqlConditionApplication()
            : base()
        { }



        /// <summary>
        /// 添加查询的条件
        /// </summary>
        /// <param name="strName">条件中与之进行比较的域名</param>
        /// <param name="objValue">条件中比较的参数值</param>
        /// <param name="compareType">该条件进行比较的方式</param>
        /// <param name="logicType">该条件同前一条件的逻辑关系</param>
        /// <param name="strMsg">该条件查询失败的提示信息</param>
        /// <param name="need">该条件是否是因为Need规则带入的</param>
        /// <param name="resourceID">该条件中取值的参数来自哪个资源控件</param>
        /// <param name="argument">条件的附加参数</param>
        /// <returns>增加是否成功</returns>
        public bool addSetupCondition(string strName, object objValue, CompareType compareType,
            LogicType logicType, string strMsg, bool need,
            int resourceID, object argument)
        {
            // Passing this ties the parameter to this agent, and every property set below is
            // copied straight from the arguments.
            ConditionParameter cP = new ConditionParameter(this);		//资源继承自SqlAgent的一个逻辑的Sql语句代理对象

            cP.Name = strName;
            cP.mValue1 = objValue;
            cP.Compare = compareType;
            cP.Logic = logicType;
            cP.Message = strMsg;
            cP.ResourceID = resourceID;
            // Marks the parameter as an ordinary condition rather than another
            // ConditionParameterType.
            cP.mConditionType = ConditionParameterType.Condition;
            cP.Need = need;
            cP.Argument = argument;

            // The success flag comes entirely from the base class, since this method adds no
            // checks of its own.
            return addConditionBase(cP);
        }

        /// <summary>
        /// Shorthand for addSpecialConditionC with an empty default value and isNeed false.
        /// </summary>
        public void addSpecialCondition(int conditionPoint, string fieldName)
        {
            this.addSpecialConditionC(conditionPoint, fieldName, string.Empty, false);
        }

        public void addSpecialConditionB(int conditionPoint, string fieldName, string defaultValue)
        {
            this.addSpecialConditionC(conditionPoint, fieldName, defaultValue, false);
        }

        /// <summary>
        /// Leaves lable at its empty default; addSpecialConditionD is the variant that sets it.
        /// </summary>
        public void addSpecialConditionC(int conditionPoint, string fieldName, string defaultValue, bool isNeed)
        {
            if (mySpecialConditionSetupList == null)
            {
                mySpecialConditionSetupList = new Hashtable();
            }
            SpecialConditionData specialCondition = new SpecialConditionData();
            specialCondition.conditionPoint = conditionPoint;
            specialCondition.defaultValue = defaultValue;
            specialCondition.fieldName = fieldName;
            specialCondition.isNeed = isNeed;

            // Hashtable.Add throws ArgumentException for a key already present, so adding point 3
            // twice fails on the second call instead of replacing the first entry.
            mySpecialConditionSetupList.Add(conditionPoint, specialCondition);
        }

        public void addSpecialConditionD(int conditionPoint, string fieldName, string defaultValue,
            bool isNeed, string lable)
        {
            if (mySpecialConditionSetupList == null)
            {
                mySpecialConditionSetupList = new Hashtable();
            }
            SpecialConditionData specialCondition = new SpecialConditionData();
            specialCondition.conditionPoint = conditionPoint;
            specialCondition.defaultValue = defaultValue;
            specialCondition.fieldName = fieldName;
            specialCondition.isNeed = isNeed;
            specialCondition.lable = lable;

            mySpecialConditionSetupList.Add(conditionPoint, specialCondition);
        }

        /// <summary>
        /// Never returns null, because an empty table is created if nothing was added. The stored
        /// table itself is returned, so a caller that edits it changes this agent's special
        /// conditions.
        /// </summary>
        public Hashtable getSpecialCondition()
        {
            if (mySpecialConditionSetupList == null)
            {
                mySpecialConditionSetupList = new Hashtable();
            }
            return mySpecialConditionSetupList;
        }


    }
}

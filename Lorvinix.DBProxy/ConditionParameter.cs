/*
 * Holds the settings of one query condition and turns them into SQL text fragments. The settings
 * are the field's metadata, the compare operator, the AND/OR connector, opening and closing
 * brackets, up to two condition values, an argument and a sort direction. Choices backed by an
 * enum live in private fields with defaults (Equal, And, Condition, ascending, no brackets). Their
 * string forms carry padding spaces so they can be concatenated directly. Static helpers build the
 * quoted item list for an IN clause and the display label for an operator.
 */
using System;
using System.Data;
using Lorvinix.ShareModule; 
using System.Text; 
using System.Collections.Generic;

namespace Lorvinix.DBProxy
{
	/// <summary>
	/// ConditionParameter 的摘要说明。
	/// </summary>
    public class ConditionParameter : ParameterBase
	{
        /// <summary>
        /// Only hands the agent to ParameterBase; every other member keeps its field initializer.
        /// </summary>
        public ConditionParameter(DBAgent pDBAgent):base(pDBAgent)
        { 
		}

        #region 静态方法

        /// <summary>
        /// 以','为分隔符用引号连接每个项
        /// </summary>
        /// <param name="pList"></param>
        /// <returns></returns>
        public static string createDBInList(List<string> pList)
        {
            // Values are wrapped in single quotes with any embedded quote doubled;
            // an empty list yields an empty string.
            StringBuilder vStrRst = new StringBuilder();
            for (int i = 0; i < pList.Count; i++)
            {
                // Example: the items O'Neil and null give 'O''Neil','' because the quote is
                // doubled and appending a null string adds nothing.
                vStrRst.Append("'").Append(pList[i] == null ? null : pList[i].Replace("'", "''")).Append("'");
                // The comma is written only between items, so no trailing separator is left.
                if (i < pList.Count - 1)
                {
                    vStrRst.Append(",");
                }
            }
            return vStrRst.ToString();
        }

        /// <summary>
        /// Guid overload: no escaping is needed because the default Guid text is hex digits and
        /// hyphens, so two ids give 'id1','id2'; an empty list returns an empty string.
        /// </summary>
        public static string createDBInList(List<System.Guid> pList)
        {
            StringBuilder vStrRst = new StringBuilder();
            for (int i = 0; i < pList.Count; i++)
            {
                vStrRst.Append("'").Append(pList[i].ToString()).Append("'");
                if (i < pList.Count - 1)
                {
                    vStrRst.Append(",");
                }
            }
            return vStrRst.ToString();
        }

        #endregion
 

        #region 用于保存资源串值(对根据资源串对应该条件进行是否授权检查有用)

        private int myResourceID = 0;

        /// <summary>
        /// 该权限值所对应的资源ID
        /// </summary>
        public int ResourceID
        {
            get
            {
                return myResourceID;
            }
            set
            {
                myResourceID = value;
            }
        }

        #endregion

        #region 条件类型

        private ConditionParameterType _conditionType = ConditionParameterType.Condition;

        public ConditionParameterType mConditionType
        {
            get
            {
                return _conditionType;
            }
            set
            {
                _conditionType = value;
            }
        }





        #endregion

        #region 用于获得字段的描述文字

		public string Message = "";

        /// <summary>
        /// FieldTitle reads and writes the public Message field, so both names share one value.
        /// </summary>
        public string FieldTitle
		{
			get
			{
				return Message;
			}
			set
			{
				Message = value;
			}
		}

		#endregion
		 
		#region 用于获得字段需要
		public bool Need=false;
        public string NeedTitle
		{
			get
			{
				// Display text only: 是 when Need is set, 否 otherwise; KeyTitle does the same for
				// Key.
				return Need?"是":"否";
			}
		}
		#endregion
        
		#region 用于获得字段是否是关键字
			public bool Key=false;
        public string KeyTitle
		{
			get
			{
				return Key?"是":"否";
			}
		}
		#endregion

		#region 用于保存字段数据类型
		public SqlDbType DataType;
		#endregion
		 
		#region 用于保存字段精度
        public Byte Precision;
		#endregion
		 
		#region 用于保存字段标度
        public Byte Scale;
		#endregion

		#region 用于保存字段长度
        /// <summary>
        /// Defaults to 20 when never set, while Precision and Scale default to zero.
        /// </summary>
        public int Length = 20;
		#endregion

		#region 用于比较类型
		 
		#region 用于存储条件值(由于反射接口的原因，无法用泛型)
        /// <summary>
        /// Typed as object; the summary asks that values implement IComparable, which no member of
        /// this class enforces.
        /// </summary>
        private object myValue = null;
        private object _value2 = null;

		/// <summary>
		/// 必须实现IComparable接口
		/// </summary>
        public object mValue1
        {
            get
            {
                return myValue;
            }
            set
            {
                myValue = value;
            }
        }

        public object mValue2
        {
            get
            {
                return _value2;
            }
            set
            {
                _value2 = value;
            }
        }
		#endregion

		#region 用于存储比较方法
        private CompareType myCompareType=CompareType.Equal;
		public CompareType Compare
		{
			get
			{
				return myCompareType;
			}
			set
			{
				myCompareType = value;
			}
		}

        /// <summary>
        /// Gives a display label rather than SQL: symbols for the simple operators and Chinese
        /// words for Mod, In, NotIn, Between and NotBetween. Any other value, BitContain included,
        /// falls back to "=".
        /// </summary>
        public static string getCompareText(CompareType e1)
        {
            switch (e1)
            {
                case CompareType.Big:
                    return ">";
                case CompareType.BigAndEqual:
                    return ">=";
                case CompareType.Equal:
                    return "=";
                case CompareType.Like:
                    return "LIKE";
                case CompareType.NotEqual:
                    return "<>";
                case CompareType.Small:
                    return "<";
                case CompareType.SmallAndEqual:
                    return "<=";
                case CompareType.Is:
                    return "IS";
                case CompareType.Mod:
                    return "取模";
                case CompareType.In:
                    return "存在于";
                case CompareType.NotIn:
                    return "不存在于";
                case CompareType.Between:
                    return "在之间";
                case CompareType.NotBetween:
                    return "不在之间"; 
            }
            return "=";
        }

        /// <summary>
        /// 获得比较字符串
        /// </summary>
        /// <returns></returns>
        public string getCompareString() 
		{
			switch (myCompareType)
			{
				case CompareType.Big:
					return " > ";
				case CompareType.BigAndEqual:
					return " >= ";
				case CompareType.Equal:
					return " = ";
				case CompareType.Like:
					return " LIKE ";
				case CompareType.NotEqual:
					return " <> ";
				case CompareType.Small:
					return " < ";
				case CompareType.SmallAndEqual:
					return " <= ";
                case CompareType.Is:
                    return " IS ";
                case CompareType.In:
                    return " IN ";
                case CompareType.NotIn:
                    return " NOT IN ";
                case CompareType.Between:
                    return " BETWEEN ";
                    
                case CompareType.NotBetween:
					return " NOT BETWEEN ";
                case CompareType.Mod:
                    return " % ";
                case CompareType.BitContain:
                    return " & ";
			}
			return " = ";
		}

        /// <summary>
        /// Chooses the operator to use against NULL: Equal, Like, Is, In and Between become " IS ",
        /// and every other value, such as NotEqual or Small, becomes " IS NOT ".
        /// </summary>
        public string getNullCompareString()
        {
            switch (myCompareType)
            {
                case CompareType.Equal:
                case CompareType.Like:
                case CompareType.Is:
                case CompareType.In:
                case CompareType.Between:
                    return " IS ";
            }
            return " IS NOT ";

        }

		#endregion
		#region 用于存储逻辑运算符
        private LogicType myLogicType=LogicType.And;

		public LogicType Logic
		{
			get
			{
				return myLogicType;
			}
			set
			{
				myLogicType = value;
			}
		}

		public string LogicString
		{
			get
			{
				if(myLogicType == LogicType.And)
				{
					return "AND";
				}
                else if (myLogicType == LogicType.Or)
				{
					return "OR";
				}
				else
				{
					// Any other logic value yields a single space, which keeps the joined text
					// spaced without adding a keyword.
					return " ";
				}
			}
		}
		#endregion

		#region 用于存储asc
		public bool Asc = true;

		public string ascString()
		{
			if(Asc)
			{
				return " asc ";
			}
			else
			{
				return " desc ";
			}
		}

		/// <summary>
		/// Gives the same text as ascString but takes the direction as an argument instead of
		/// reading Asc.
		/// </summary>
		public string getAscString(bool isAsc)
		{
			if(isAsc)
			{
				return " asc ";
			} 
			else
			{
				return " desc ";
			}
		}
		#endregion

		#endregion

		#region 用于保存条件开关
		private bool myBeginBracket=false;

		public bool BeginBracket
		{
			get
			{
				return myBeginBracket;
			}
			set
			{
				myBeginBracket = value;
			}
		}

		
		public string BeginBracketString
		{
			get
			{
				if(myBeginBracket)
				{
					return "(";
				}
				else
				{
					// Empty when no bracket is wanted, so concatenating it adds nothing;
					// EndBracketString follows the same rule.
					return string.Empty;
				}
			}
		}
		#endregion
		#region 用于保存终止符号

		private bool myEndBracket=false;

		public bool EndBracket
		{
			get
			{
				return myEndBracket;
			}
			set
			{
				myEndBracket = value;
			}
		}

		public string EndBracketString
		{
			get
			{
				if(myEndBracket)
				{
					return ")";
				}
				else
				{
					return string.Empty;
				}
			}
		}
		#endregion
		 

        #region 和条件值相关



        #region 存储参数
		private object myArgument;
        public object Argument
		{
			get
			{
				return myArgument;
			}
			set
			{ 
				myArgument = value;
			}
		}
		#endregion

      
    

        #endregion




	}


}

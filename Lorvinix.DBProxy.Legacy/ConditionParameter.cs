/*
 * Holds the settings of one query condition and turns them into SQL text fragments. These settings
 * are the compare operator, the AND/OR connector, the bracket flags, up to two values and the sort
 * direction. getCompareString, getNullCompareString, LogicString, BeginBracketString and
 * EndBracketString each return a piece that a caller can join together per condition. Static
 * helpers build quoted IN lists and display captions for operators. The constructor only passes
 * the DBAgent on to ParameterBase.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Data.SqlTypes;
using System.Data;

namespace Lorvinix.DBProxy
{
	/// <summary>
	/// 参数定义对象。
	/// <para>需要注意的是，在创建该对象是，会根据DbAgent参数的类型，自动创建命令参数。如果需要显式的调用命令参数，则可以通过CommandParameter直接调用。</para>
	/// </summary>
	public class ConditionParameter:ParameterBase
	{
		private int myResourceID;
		private ConditionParameterType _conditionType = ConditionParameterType.Condition;
		private object myValue;
		private object _value2;
		public string Message = "";
		public bool Need;
		public bool Key;
		public SqlDbType DataType;
		public byte Precision;
		public byte Scale;
		/// <summary>
		/// New conditions default to an Equal comparison joined with AND.
		/// </summary>
		private CompareType myCompareType = CompareType.Equal;
		private LogicType myLogicType = LogicType.And;
		private bool myBeginBracket;
		private bool myEndBracket;
		public int Length = 20;
		public bool Asc = true;
		private object myArgument;


		public ConditionParameter(DBAgent pDBAgent):base(pDBAgent)
		{

		}


		/// <summary>
		/// Wraps each entry in single quotes, doubles any quote inside it and joins the entries
		/// with commas, with no trailing comma. For example ["a","O'Neil"] gives 'a','O''Neil'. A
		/// null entry becomes '', an empty list returns an empty string, and a null list throws.
		/// </summary>
		public static string createDBInList(List<string> pList)
		{
			StringBuilder vList=new StringBuilder();
			for(int i=0;i<pList.Count;i++)
			{
				vList.Append("'").Append((pList[i] ?? string.Empty).Replace("'","''")).Append("'");
				if(i!=pList.Count-1)
				{
					vList.Append(",");
				}
			
			}

			return vList.ToString();
		}

		/// <summary>
		/// Guid.ToString gives the default hyphenated form, which contains no quote, so no escaping
		/// is done. An empty list returns an empty string.
		/// </summary>
		public static string createDBInList(List<Guid> pList)
		{
			StringBuilder vList=new StringBuilder();
			for(int i=0;i<pList.Count;i++)
			{
				vList.Append("'").Append(pList[i].ToString()).Append("'");
				if(i!=pList.Count-1)
				{
					vList.Append(",");
				}
			
			}

			return vList.ToString();
		}
		#region 属性
		/// <summary>
		/// 设置或返回资源标识
		/// </summary>
		public int ResourceID
		{
			get{return myResourceID;}
			set{myResourceID=value;}
		}
		/// <summary>
		/// 设置或返回条件类型。
		/// </summary>
		public ConditionParameterType mConditionType
		{
			get{return _conditionType;}
			set{_conditionType=value;}
		}
		/// <summary>
		/// 设置或返回字段描述
		/// </summary>
		public string FieldTitle
		{
			// FieldTitle reads and writes the public Message field, so setting either one changes
			// both.
			get{return Message;}
			set{Message=value;}
		}
		/// <summary>
		/// 设置或返回参数值
		/// </summary>
		public object mValue1
		{
			get{return myValue;}
			set{myValue=value;}
		}

		public object mValue2
		{
			get{return _value2;}
			set{_value2=value;}
		}

		/// <summary>
		/// 设置或返回比较字段
		/// </summary>
		public CompareType Compare
		{
			get{return myCompareType;}
			set{myCompareType=value;}
		}

		/// <summary>
		/// Returns caption text, not SQL. The seven basic operators give their SQL symbol, and Mod,
		/// In, NotIn, Between and NotBetween give Chinese labels. Any unmatched value falls back to
		/// "=".
		/// </summary>
		public static string getCompareText(CompareType e1)
		{
			switch(e1)
			{
				case CompareType.Big:return ">";
				case CompareType.BigAndEqual:return ">=";
				case CompareType.Equal:return "=";
				case CompareType.Like:return "LIKE";
				case CompareType.NotEqual:return "<>";
				case CompareType.Small:return "<";
				case CompareType.SmallAndEqual:return "<=";
				case CompareType.Is:return "IS";
				case CompareType.Mod:return "取模";
				case CompareType.In:return "存在于";
				case CompareType.NotIn:return "不存在于";
				case CompareType.Between:return "在之间";
				case CompareType.NotBetween:return "不在之间";
			}
			return "=";
		}


		/// <summary>
		/// 返回比较字段串
		/// </summary>
		public string getCompareString()
		{
			// Unlike getCompareText, each operator is padded with spaces so it can sit between a
			// field and a value. Mod maps to %, and an unmatched value gives " = ".
			switch(myCompareType)
			{
				case CompareType.Big:return " > ";
				case CompareType.BigAndEqual:return " >= ";
				case CompareType.Equal:return " = ";
				case CompareType.Like:return " LIKE ";
				case CompareType.NotEqual:return " <> ";
				case CompareType.Small:return " < ";
				case CompareType.SmallAndEqual:return " <= ";
				case CompareType.Is:return " IS ";
				case CompareType.In:return " IN ";
				case CompareType.NotIn:return " NOT IN ";
				case CompareType.Between:return " BETWEEN ";
				case CompareType.NotBetween:return " NOT BETWEEN ";
				case CompareType.Mod:return " % ";
			}
			return  " = ";
		}

		/// <summary>
		/// Maps the operator to a null test. Equal, Like, Is, In and Between give IS, and every
		/// other operator, including NotEqual, Big and Mod, gives IS NOT.
		/// </summary>
		public string getNullCompareString()
		{
			switch(myCompareType)
			{
				case CompareType.Equal:
				case CompareType.Like:
				case CompareType.Is:
				case CompareType.In:
				case CompareType.Between:
					return " IS ";
				default:
					return " IS NOT ";
			}


		}

		/// <summary>
		/// 设置或返回逻辑字段
		/// </summary>
		public LogicType Logic
		{
			get{return myLogicType;}
			set{myLogicType=value;}
		}

		/// <summary>
		/// 设置或返回逻辑字段名
		/// </summary>
		public string LogicString
		{
			get
			{
				// Any value other than And or Or gives a single space. The AND and OR text carries
				// no surrounding spaces, unlike the compare strings.
				if(myLogicType==LogicType.And)
				{
					return "AND";
				}
				else if(myLogicType==LogicType.Or)
				{
					return "OR";
				}
				else
				{
					return " ";
				}
				
			}
		}

		/// <summary>
		/// 返回升降序标识
		/// </summary>
		/// <returns></returns>
		public string ascString()
		{
			// Reads the Asc field, which defaults to true. getAscString below gives the same text
			// for a direction passed in as an argument.
			if(Asc)
			{
				return " asc ";
			}
			else
			{
				return " desc ";
			}
		}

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

		/// <summary>
		/// 设置或返回必须输入
		/// </summary>
		public string NeedTitle
		{
			get
			{
				if(!Need)
				{
					return "否";
				}
				else
				{
					return "是";
				}
			}
		}

		/// <summary>
		/// 关键字段说明
		/// </summary>
		public string KeyTitle
		{
			get
			{
				if(!Key)
				{
					return "否";
				}
				else
				{
					return "是";
				}
			}
		}

		/// <summary>
		/// 设置或返回是否括号开始
		/// </summary>
		public bool BeginBracket
		{
			get{return myBeginBracket;}
			set{myBeginBracket=value;}
		}

		/// <summary>
		/// 返回括号开始
		/// </summary>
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
					return string.Empty;
				}
				
			}
		}

		/// <summary>
		/// 设置或返回括号关闭
		/// </summary>
		public bool EndBracket
		{
			get{return myEndBracket;}
			set{myEndBracket=value;}
		}

		/// <summary>
		/// 返回括号关闭
		/// </summary>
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

		public object Argument
		{
			get
			{
				return myArgument;
			}
			set
			{
				myArgument=value;
			}
			
		}





		#endregion
		
	}

}

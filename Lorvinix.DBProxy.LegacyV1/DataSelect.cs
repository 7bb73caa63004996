/*
 * Builds the pieces of a SQL query for a DBAgent: sort columns with their direction, select
 * columns that may be wrapped in a statistics function, and value parameters that carry a value
 * plus field metadata. Each class derives from ParameterBase and is given the agent in its
 * constructor. SelectParameter reads the agent's database type to choose MySQL backtick quoting or
 * SQL Server bracket quoting. Its name building also cleans and rewrites the inherited myName in
 * place, so later calls see the cleaned name.
 */
using Lorvinix.Contracts.DBProxy.V1;
using Lorvinix.DBProxy.Properties;
using System;
using System.Data;
using System.Linq;
using System.Text;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// Sorting a list of these with the default comparer orders the columns by mIndex, which is a
    /// byte and so ranges from 0 to 255.
    /// </summary>
    public class OrderParameter : ParameterBase, IComparable<OrderParameter>
    {
        public OrderParameter(DBAgent pDBAgent) : base(pDBAgent)
        {
        }
        public byte mIndex { get; set; }
        /// <summary>
        /// Defaults to ascending, so ascString gives " asc " until Asc is set to false.
        /// </summary>
        public bool Asc = true;

        /// <summary>
        /// The leading and trailing spaces let the result be joined straight after a column name
        /// and before any following SQL text.
        /// </summary>
        public string ascString()
        {
            if (Asc)
                return " asc ";
            else
                return " desc ";
        }

        /// <summary>
        /// Same text as ascString, but the direction comes from the argument and the Asc field is
        /// ignored.
        /// </summary>
        public string getAscString(bool isAsc)
        {
            if (isAsc)
                return " asc ";
            else
                return " desc ";
        }

        /// <summary>
        /// Only mIndex is compared, so two parameters with the same index compare as equal whatever
        /// their names or directions.
        /// </summary>
        public int CompareTo(OrderParameter other)
        {
            return mIndex.CompareTo(other.mIndex);
        }
    }

    public class SelectParameter : ParameterBase
    {
        public bool mAutoID = false;

        /// <summary>
        /// While this stays None, getName returns the plain base name and no function call is
        /// built.
        /// </summary>
        public EMSelectStatistics mSelectFunction = EMSelectStatistics.None;
        
        public SelectParameter(DBAgent pDBAgent) : base(pDBAgent)
        {
        }

        public SelectParameter(DBAgent pDBAgent, EMSelectStatistics pFunction) : base(pDBAgent)
        {
            mSelectFunction = pFunction;
        }

        /// <summary>
        /// Only SupportDb.MySql takes the backtick path; every other database type is quoted the
        /// SQL Server way.
        /// </summary>
        public virtual string getFunctionName()
        {
            if (_DBAgent.mDBType == SupportDb.MySql)
            {
                return getMySqlFunctionName();
            }
            else
            {
                return getSqlServerFunctionName();
            }
        }

        protected string getSqlServerFunctionName()
        {
            StringBuilder builder = new StringBuilder();
            if (myName.StartsWith(" "))
            {
                // The trims and removals assign back to myName, so the stored name stays changed
                // after this call.
                myName = myName.TrimStart(' ');
            }
            if (myName.EndsWith(" "))
            {
                myName = myName.TrimEnd(' ');
            }
            // Quotes, asterisks, pipes, comparison signs, equals signs and ampersands are all
            // removed before the name is placed into SQL text.
            myName = myName.Replace("'", "");
            myName = myName.Replace("*", "");
            myName = myName.Replace("|", "");
            myName = myName.Replace(">", "");
            myName = myName.Replace("<", "");
            myName = myName.Replace("=", "");
            myName = myName.Replace("&", "");
            // The keyword match ignores case, so "Order" and "ORDER" are treated the same. A name
            // found in the list is wrapped, for example order becomes [order].
            if (Array.FindIndex(mSqlServerKeywords, p1 => string.Compare(p1, myName, true) == 0) < 0)
            {
                builder.Append(myName);
            }
            else if (!myName.StartsWith("["))
            {
                builder.Append("[").Append(myName).Append("]");
            }
            // None and Row_Number add no function call. With an alias whose trimmed length is over
            // one character, such as "ab", the name is parenthesized as (price). With an alias of
            // "a" or blank, the bare name is returned.
            if ((mSelectFunction == EMSelectStatistics.None) || (mSelectFunction == EMSelectStatistics.Row_Number))
            {
                if (alias.Trim().Length > 1)
                {
                    builder.Insert(0, "(").Append(")");
                }
                else
                {
                    return builder.ToString();
                }
            }
            else
            {
                // The enum member's name is used as the SQL function name, so a member F turns
                // [order] into F([order]).
                builder.Insert(0, mSelectFunction.ToString() + "(").Append(")");
            }
            return builder.ToString();
        }

        /// <summary>
        /// Mirrors the SQL Server version, but checks the MySQL keyword list and quotes with
        /// backticks.
        /// </summary>
        protected string getMySqlFunctionName()
        {
            StringBuilder builder = new StringBuilder();
            if (myName.StartsWith(" "))
            {
                myName = myName.TrimStart(' ');
            }
            if (myName.EndsWith(" "))
            {
                myName = myName.TrimEnd(' ');
            }
            myName = myName.Replace("'", "");
            myName = myName.Replace("*", "");
            myName = myName.Replace("|", "");
            myName = myName.Replace(">", "");
            myName = myName.Replace("<", "");
            myName = myName.Replace("=", "");
            myName = myName.Replace("&", "");
            if (Array.FindIndex(mMySqlKeywords, p1 => string.Compare(p1, myName, true) == 0) < 0)
            {
                builder.Append(myName);
            }
            else if (!myName.StartsWith("`"))
            {
                builder.Append("`").Append(myName).Append("`");
            }
            if ((mSelectFunction == EMSelectStatistics.None) || (mSelectFunction == EMSelectStatistics.Row_Number))
            {
                if (alias.Trim().Length > 1)
                {
                    builder.Insert(0, "(").Append(")");
                }
                else
                {
                    return builder.ToString();
                }
            }
            else
            {
                builder.Insert(0, mSelectFunction.ToString() + "(").Append(")");
            }
            return builder.ToString();
        }

        /// <summary>
        /// Passing ignoreFunction true always uses the base name. Otherwise getFunctionName runs,
        /// and that path does not look at ignoreAlias.
        /// </summary>
        public override string getName(bool ignoreFunction = false, bool ignoreAlias = false)
        {
            if ((this.mSelectFunction == EMSelectStatistics.None) || ignoreFunction)
            {
                return base.getName(ignoreFunction, ignoreAlias);
            }
            else
            {
                return this.getFunctionName();
            }
        }

        public object mValue { get; set; }
    }

    /// <summary>
    /// SQL参数类
    /// </summary>
    public class ValueParameter : ParameterBase
    {
        public ValueParameter(DBAgent pDBAgent) : base(pDBAgent)
        {
        }

        private int myResourceID = 0;
        private Contracts.DBProxy.EMParameterType myType = Contracts.DBProxy.EMParameterType.String;
        public string Message = "";          //字段备注
        public string prefix = "";
        private Object myValue = null;          //字段值
        public SqlDbType DataType;     //参数类型
        /// <summary>
        /// The default length of 20 applies until a caller sets another value.
        /// </summary>
        public int Length = 20;         //字段长度
        public byte Precision;         //字段精度
        public byte Scale;             //字段刻度
        public bool Need = false;       //是否字段必须输入
        public ParameterDirection Direction = ParameterDirection.Input; //参数方向

        /// <summary>
        /// 获取参数名称（附带别名）
        /// </summary>
        public string Name
        {
            // Uses the same alias rule as SelectParameter: the name is parenthesized only when the
            // trimmed alias is longer than one character.
            get
            {
                if (this.alias.Trim().Length > 1)
                {
                    return ("(" + this.myName + ")");
                }
                return this.myName;
            }
            set { this.myName = value; }
        }


        /// <summary>
        /// 资源标识符
        /// </summary>
        public int ResourceID
        {
            get { return myResourceID; }
            set { myResourceID = value; }
        }

        /// <summary>
        /// 参数类型
        /// </summary>
        public Contracts.DBProxy.EMParameterType Type
        {
            get { return myType; }
            set { myType = value; }
        }

        /// <summary>
        /// 获取字段信息
        /// </summary>
        public string FieldTitle
        {
            get
            {
                return Message;
            }
            set { Message = value; }
        }

        /// <summary>
        /// 可选字段的值
        /// </summary>
        public Object mValue
        {
            get { return myValue; }
            set { myValue = value; }
        }

        public bool mNotFilter { get; set; }

        /// <summary>
        /// 是否必须输入的显示文本
        /// </summary>
        public string NeedTitle
        {
            // Gives the localized yes or no text from the resource file, chosen by Need.
            get { return (this.Need ? Properties.Resources.rsYes : Properties.Resources.rsNo); }
        }

        public System.Type mValueType { get; set; }

        public Lorvinix.Contracts.DBProxy.V1.DBFieldAttribute mFieldInfo { get; set; }

        /// <summary>
        /// Kept apart from mValue: mValue holds the field's value, while Argument is the value sent
        /// as the parameter.
        /// </summary>
        private Object myArgument = null;          //参数值
        /// <summary>
        /// 参数值
        /// </summary>
        public Object Argument
        {
            get { return myArgument; }
            set { myArgument = value; }
        }

        /// <summary> 析构函数 </summary>
        ~ValueParameter()
        {
            // 必须为false
            Dispose(false);
        }

        private bool disposed = false;

        /// <summary> 释放资源</summary>
        /// <param name="disposing"></param>
        protected override void Dispose(bool disposing)
        {
            // The disposed flag turns repeat calls, including the finalizer's call after an
            // explicit Dispose, into no-ops. The base Dispose is therefore reached only once.
            if (!disposed)
            {
                if (disposing)
                {

                }

                //释放字段值引用
                myValue = null;
                // Both references are dropped whether disposing is true or false, so the held
                // objects are no longer kept alive by this instance.
                myArgument = null;

                disposed = true;
                base.Dispose(disposing);
            }
        }

    }
}

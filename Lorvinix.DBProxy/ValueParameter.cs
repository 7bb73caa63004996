/*
 * Holds the per-item parameters that a DBAgent uses to build SQL. ValueParameter carries a value
 * together with its SQL type, precision, scale, length, direction and extra argument.
 * SelectParameter describes one select-list item and renders its name according to the agent's
 * database type, wrapped in an aggregate function when one is set. Both inherit ParameterBase and
 * are bound to a DBAgent through their constructors.
 */
using System;
using System.Data;
using System.Linq;
using System.Text;
using Lorvinix.DBProxy.DBArmor;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// 值项参数
    /// </summary>
    public class ValueParameter : ParameterBase
    {

        /// <summary>
        /// 表格类型
        /// </summary>
        public SqlDbType DataType;
        /// <summary>
        /// 精度
        /// </summary>
        public Byte Precision;
        /// <summary>
        /// 小数位
        /// </summary>
        public Byte Scale;
        /// <summary>
        /// 附加用的参数
        /// </summary>
        private Object myArgument;
        /// <summary>
        /// 资源ID,用于权限控制
        /// </summary>
        private Int32 myResourceID = 0;
        /// <summary>
        /// 资源类型
        /// </summary>
        private EMParameterType myType = EMParameterType.normal;
        /// <summary>
        /// 储存是否需要初始化的错误提示 默认是初始化命令引起的即可
        /// </summary>
        public String Message = "";

        /// <summary>
        /// 前缀
        /// </summary>
        public String prefix = "";
        /// <summary>
        /// 值
        /// </summary>
        private Object myValue = null;
        /// <summary>
        /// 存储该参数的最大长度
        /// </summary>
        public int Length = 20;
        /// <summary>
        /// 需要的
        /// </summary>
        public bool Need = false;
        /// <summary>
        /// 设置该参数的传入传出方向
        /// </summary>
        public ParameterDirection Direction = ParameterDirection.Input;

        /// <summary>
        /// Guards Dispose so its cleanup runs only once.
        /// </summary>
        private bool disposed = false;
        /// <summary>
        /// 值的参数集合
        /// </summary>
        /// <param name="pDBAgent"></param>
        public ValueParameter(DBAgent pDBAgent)
            : base(pDBAgent)
        {

        }

        public String Name
        {
            get
            {
                // An alias counts only when its trimmed length exceeds one character. With alias
                // "ab" and name "Qty" this gives "(Qty)"; a one-letter alias leaves "Qty".
                if (this.alias.Trim().Length > 1)
                    return "(" + myName + ")";
                else
                    return myName;
            }
            set { myName = value; }
        }

        public int ResourceID
        {
            get { return myResourceID; }
            set { myResourceID = value; }
        }

        public EMParameterType Type
        {
            get { return myType; }
            set { myType = value; }
        }
        public string FieldTitle
        {
            // FieldTitle and Message share one storage, so setting either changes both.
            get { return this.Message; }
            set { this.Message = value; }
        }

        public object mValue
        {
            get { return myValue; }
            set { myValue = value; }
        }

        public Boolean mNotFilter { get; set; }

        public string NeedTitle
        {
            get
            {
                // Shows Need as "是" when true and "否" otherwise.
                return Need == true ? "是" : "否";
            }
        }

        public Type mValueType { get; set; }


        public DBFieldAttribute mFieldInfo { get; set; }

        /// <summary>
        /// 额外的对象信息
        /// 因为用sqlServer访问Access时，有时需要传递一个连接对象
        /// 就使用Argument 将这个参数传递过来
        /// </summary>
        public Object Argument
        {
            get { return myArgument; }
            set { myArgument = value; }
        }

        /// <summary>
        /// 析构
        /// </summary>
        ~ValueParameter()
        {
            // 显式调用
            Dispose(false);
        }

        protected override void Dispose(bool disposing)
        {
            // Runs once whether reached from the finalizer or from an explicit call. The disposing
            // branch is empty, so the value and argument are cleared on both paths before the base
            // class disposes.
            if (this.disposed == false)
            {
                if (disposing)
                {
                }
                myValue = null;
                myArgument = null;
                disposed = true;
                base.Dispose(disposing);
            }
        }
    }
       /// <summary>
    /// select子句中一个项的相关参数
    /// </summary>
    public class SelectParameter : ParameterBase
    {
        public Boolean mAutoID = false;
        public SelectParameter(DBAgent pDBAgent)
            : base(pDBAgent)
        {

        }
        /// <summary>
        /// 重写指定统计方式的构造
        /// </summary>
        /// <param name="pDBAgent">控制代理</param>
        /// <param name="pFunction">统计方式</param>
        public SelectParameter(DBAgent pDBAgent, EMSelectStatistics pFunction)
            : base(pDBAgent)
        {
            // Sets the aggregate that getFunctionName wraps around the name.
            mSelectFunction = pFunction;
        }
       
        /// <summary>
        /// 统计方式,
        /// </summary>
        public EMSelectStatistics mSelectFunction = EMSelectStatistics.NONE;

   

        public Object mValue { get; set; }

        /// <summary>
        /// 获取用于查询指定列带统计功能的项的名称
        /// </summary>
        /// <returns>含统计功能的名字</returns>
        public virtual string getFunctionName()
        {
            StringBuilder myFunctionName = new StringBuilder();
            
            // Only SQL Server names are cleaned and bracketed; other databases that do not throw
            // take the name as it is.
            if(this._DBAgent.mDBType==SupportDb.mysql)
            {
                throw new DBProxyException("MySql 暂不支持");
            }
            else if (this._DBAgent.mDBType == SupportDb.sqlServer)
            {
                // The trimming and character removal below overwrite myName itself, so the cleaned
                // name persists after this call. For example, " Qty*" becomes "Qty".
                if (this.myName.StartsWith(" ")) //清理意外的空格
                    this.myName = myName.TrimStart(' ');
                if (this.myName.EndsWith(" ")) //清理意外的空格
                    this.myName = myName.TrimEnd(' ');
                this.myName = myName.Replace("'", ""); //清理意外的字符
                this.myName = this.myName.Replace("*", "");
                this.myName = this.myName.Replace("|", "");
                this.myName = this.myName.Replace(">", "");
                this.myName = this.myName.Replace("<", "");
                this.myName = this.myName.Replace("=", "");
                this.myName = this.myName.Replace("&", "");
                // The keyword match ignores case. A name matching an entry in mSqlServerKeywords
                // is wrapped in square brackets.
                if (Array.FindIndex<string>(mSqlServerKeywords, (p1) => { return String.Compare(p1, this.myName,true) == 0; }) >=0) //判断内置关键字
                {
                    if (!myName.StartsWith("["))
                        myFunctionName.Append("[").Append(this.myName).Append("]");
                }
                else
                    myFunctionName.Append(this.myName);
            }
            else
                myFunctionName.Append(this.myName);
            // With no aggregate, or with GROUP, an alias longer than one character wraps the name
            // in parentheses. Otherwise the bare name is returned.
            if (mSelectFunction == EMSelectStatistics.NONE || mSelectFunction == EMSelectStatistics.GROUP) //没有统计方式或是分组方式
            {
                if (this.alias.Trim().Length > 1)
                {
                    myFunctionName.Insert(0, "(");
                    myFunctionName.Append(")");
                }
                else
                    return myFunctionName.ToString();
            }
            else
            {
                // The aggregate is named by the value (several names stand for one value), such as
                // SUM giving "SUM(name)".
                myFunctionName.Insert(0, new[] { "NONE", "MIN", "MAX", "AVG", "SUM", "COUNT", "STDEV", "GROUP" }[(int)mSelectFunction] + "(");
                // The array is indexed by the integer value of mSelectFunction, so its order must
                // follow EMSelectStatistics. A value above 7 would throw IndexOutOfRangeException.
                myFunctionName.Append(")");
            }
            return myFunctionName.ToString();
        }

        /// <summary>
        /// 获取字段的名字
        /// </summary>
        /// <param name="ignoreFunction">a指示忽略统计方式的名字</param>
        /// <param name="ignoreAlias">b指示忽略别名</param>
        /// <returns></returns>
        public override string getName(Boolean ignoreFunction = false, Boolean ignoreAlias = false)
        {
            // The base class naming handles the case with no aggregate, or when ignoreFunction is
            // true. Otherwise getFunctionName is used, and ignoreAlias has no effect on that path.
            if (this.mSelectFunction==EMSelectStatistics.NONE|ignoreFunction)
            {
                return base.getName(ignoreFunction, ignoreAlias);
            }
            else
            {
                return this.getFunctionName();
            }
            
        }
        
    }
}

/*
 * One column of a SELECT list, optionally wrapped in a statistics function named by
 * mSelectFunction. getName sends any function other than NONE to getFunctionName, which quotes the
 * name for SQL Server where needed and adds the function call or parentheses. All other cases fall
 * back to the base name.
 */
namespace Lorvinix.DBProxy
{
    using System;
    using System.Text;

    public class SelectParameter : ParameterBase
    {
        public bool mAutoID;
        public EMSelectStatistics mSelectFunction;

        public SelectParameter(DBAgent pDBAgent) : base(pDBAgent)
        {
        }

        public SelectParameter(DBAgent pDBAgent, EMSelectStatistics pFunction) : base(pDBAgent)
        {
            this.mSelectFunction = pFunction;
        }

        public virtual string getFunctionName()
        {
            StringBuilder text = new StringBuilder();
            // Only SQL Server gets bracket quoting here; other types, except MySql, which throws,
            // use the name unquoted.
            if (this._DBAgent.currrentDBType == SupportDb.mysql)
            {
                throw new DBProxyException("MySql 暂不支持");
            }
            // For SQL Server the name is bracketed when it matches a keyword case-insensitively,
            // when it contains a space and no bracket or quote, or when it contains a dot and a
            // comma but no parentheses; "order date", for example, becomes "[order date]".
            if (this._DBAgent.currrentDBType == SupportDb.sqlServer)
                if ((Array.FindIndex<string>(mSqlServerKeywords, delegate(string p1)
                             {
                                 return string.Compare(p1, this.myName, true) == 0;
                             }) >= 0) || ((((this.myName.IndexOf(' ') >= 0) && (this.myName.IndexOf('[') < 0)) && (this.myName.IndexOf(']') < 0)) && (this.myName.IndexOf("'") < 0)) || ((((this.myName.IndexOf('.') >= 0) && (this.myName.IndexOf('(') < 0)) && (this.myName.IndexOf(')') < 0)) && (this.myName.IndexOf(',') >= 0)))
                {
                    text.Append("[").Append(this.myName).Append("]");
                }
                else
                {
                    text.Append(this.myName);
                }
            else
            {
                text.Append(this.myName);
            }
            // NONE and GROUP add no function, and the name is put in parentheses only when the
            // alias is longer than one character after trimming.
            if ((this.mSelectFunction == EMSelectStatistics.NONE) || (this.mSelectFunction == EMSelectStatistics.GROUP))
            {
                if (this.@alias.Trim().Length <= 1)
                {
                    return text.ToString();
                }
                text.Insert(0, "(").Append(")");
                return text.ToString();
            }
            // Any other function uses its enum member name, so member X applied to price gives
            // X(price).
            text.Insert(0, this.mSelectFunction.ToString() + "(").Append(")");
            return text.ToString();
        }

        public override string getName(bool ignoreFunction = false, bool ignoreAlias = false)
        {
            if ((this.mSelectFunction != EMSelectStatistics.NONE) && !ignoreFunction)
            {
                return this.getFunctionName();
            }
            return base.getName(ignoreFunction, ignoreAlias);
        }

        public object mValue { get; set; }
    }
}

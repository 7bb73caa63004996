namespace Lorvinix.DBProxy
{ 
    /// <summary>
    /// Keyword placed before the select list.
    /// </summary>
    public enum EMSqlPrefix
    {
        /// <summary>
        /// 过滤重复记录
        /// </summary>
        DISTINCT=1,
        
    }
}

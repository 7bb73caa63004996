using System;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// 排序方式
    /// </summary>
    public class OrderParameter : ParameterBase, IComparable<OrderParameter>
    {
       
         /// <summary>
         /// The position of this key in a multi-column ORDER BY; CompareTo sorts by this value
         /// alone.
         /// </summary>
         public Byte mIndex { get; set; }
        /// <summary>
        /// 排序
        /// </summary>
        public Boolean Asc = true;
        /// <summary>
        /// 排序方式升序降序
        /// </summary>
        /// <param name="pDBAgent"></param>
        public OrderParameter(DBAgent pDBAgent)
            : base(pDBAgent)
        {
            
        }
        #region 与排序相关

        /// <summary>
        /// 按照多重排序时，将序号格式化为文字输出的方式
        /// </summary>
        /// <returns></returns>
        public string ascString()
        {
            if (Asc)
                return " asc ";
            else
                return " desc ";
        }
        #endregion


        /// <summary>
        /// 带排序方式参数
        /// </summary>
        /// <param name="isAsc">为true则为升序</param>
        /// <returns></returns>
        public string getAscString(bool isAsc)
        {
            if (isAsc)
                return " asc ";
            else
                return " desc ";
        }
        /// <summary>
        /// 比较方法
        /// </summary>
        /// <param name="other"></param>
        /// <returns></returns>
        public int CompareTo(OrderParameter other)
        {
            // Sorts by position only, so two keys with the same mIndex compare as equal and their
            // order is not defined.
            return mIndex.CompareTo(other.mIndex);  
        }
    }
}

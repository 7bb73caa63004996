/*
 * One ORDER BY entry, holding its direction in Asc and its position in mIndex, by which entries
 * sort.
 */
namespace Lorvinix.DBProxy
{
    using System;

    public class OrderParameter : ParameterBase, IComparable<OrderParameter>
    {
        public bool Asc = true;

        public OrderParameter(DBAgent pDBAgent) : base(pDBAgent)
        {
        }

        public string ascString()
        {
            if (this.Asc)
            {
                return " asc ";
            }
            return " desc ";
        }

        /// <summary>
        /// Orders by mIndex ascending, so sorting puts index 0 first.
        /// </summary>
        public int CompareTo(OrderParameter other)
        {
            return this.mIndex.CompareTo(other.mIndex);
        }

        public string getAscString(bool isAsc)
        {
            if (isAsc)
            {
                return " asc ";
            }
            return " desc ";
        }

        public Byte mIndex { get; set; }
    }
}

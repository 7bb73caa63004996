// Stand-in for Microsoft.Office.Interop.Excel (Office Excel through COM): a block of cells of one worksheet,
// read and written through NPOI.
using System;
using NPOI.SS.UserModel;

namespace Microsoft.Office.Interop.Excel
{
    public class Range
    {
        private readonly _Worksheet _Sheet;
        internal readonly int mRow1, mCol1, mRow2, mCol2;

        internal Range(_Worksheet pSheet, int pRow1, int pCol1, int pRow2, int pCol2)
        {
            _Sheet = pSheet;
            mRow1 = pRow1;
            mCol1 = pCol1;
            mRow2 = pRow2;
            mCol2 = pCol2;
        }

        /// <summary>
        /// The value of a one-cell range (dates as DateTime), or a two-dimensional array from 1 of the block.
        /// Setting it takes a two-dimensional array laid over the block from its top left cell, or one value for
        /// every cell.
        /// </summary>
        public object Value
        {
            get { return read(true); }
            set { write(value); }
        }

        /// <summary>As Value, but dates are their serial numbers: Nothing for an empty cell, a Double, String or Boolean otherwise.</summary>
        public object Value2
        {
            get { return read(false); }
        }

        private object read(bool pDates)
        {
            if (mRow1 == mRow2 && mCol1 == mCol2)
                return cellValue(mRow1, mCol1, pDates);
            var vArray = Array.CreateInstance(typeof(object), new[] { mRow2 - mRow1 + 1, mCol2 - mCol1 + 1 }, new[] { 1, 1 });
            for (int r = mRow1; r <= mRow2; r++)
                for (int c = mCol1; c <= mCol2; c++)
                    vArray.SetValue(cellValue(r, c, pDates), r - mRow1 + 1, c - mCol1 + 1);
            return vArray;
        }

        private object cellValue(int pRow, int pColumn, bool pDates)
        {
            ICell vCell = _Sheet.mSheet.GetRow(pRow - 1)?.GetCell(pColumn - 1);
            if (vCell == null) return null;
            CellType vType = vCell.CellType == CellType.Formula ? vCell.CachedFormulaResultType : vCell.CellType;
            switch (vType)
            {
                case CellType.String:
                    return vCell.StringCellValue;
                case CellType.Numeric:
                    if (pDates && DateUtil.IsCellDateFormatted(vCell)) return vCell.DateCellValue;
                    return vCell.NumericCellValue;
                case CellType.Boolean:
                    return vCell.BooleanCellValue;
                case CellType.Error:
                    // Excel hands an error cell out as its error number (#DIV/0! is 0x800A07D7).
                    return unchecked((int)0x800A07D0) + vCell.ErrorCellValue;
                default:
                    return null;
            }
        }

        private void write(object pValue)
        {
            var vArray = pValue as Array;
            if (vArray != null && vArray.Rank != 2) vArray = null;
            ISheet vSheet = _Sheet.mSheet;
            for (int r = mRow1; r <= mRow2; r++)
            {
                for (int c = mCol1; c <= mCol2; c++)
                {
                    object vValue = pValue;
                    if (vArray != null)
                    {
                        int i = vArray.GetLowerBound(0) + r - mRow1, j = vArray.GetLowerBound(1) + c - mCol1;
                        if (i > vArray.GetUpperBound(0) || j > vArray.GetUpperBound(1)) continue;
                        vValue = vArray.GetValue(i, j);
                    }
                    IRow vRow = vSheet.GetRow(r - 1) ?? vSheet.CreateRow(r - 1);
                    ICell vCell = vRow.GetCell(c - 1) ?? vRow.CreateCell(c - 1);
                    setCell(vCell, vValue);
                }
            }
        }

        private static void setCell(ICell pCell, object pValue)
        {
            if (pValue == null || pValue is DBNull)
            {
                pCell.SetBlank();
                return;
            }
            switch (Type.GetTypeCode(pValue.GetType()))
            {
                case TypeCode.Boolean:
                    pCell.SetCellValue((bool)pValue);
                    break;
                case TypeCode.SByte: case TypeCode.Byte: case TypeCode.Int16: case TypeCode.UInt16: case TypeCode.Int32:
                case TypeCode.UInt32: case TypeCode.Int64: case TypeCode.UInt64: case TypeCode.Single: case TypeCode.Double:
                case TypeCode.Decimal:
                    pCell.SetCellValue(Convert.ToDouble(pValue));
                    break;
                default:
                    pCell.SetCellValue(Convert.ToString(pValue));
                    break;
            }
        }
    }
}

// Stand-in for Microsoft.Office.Interop.Excel (Office Excel through COM): a worksheet, kept as a sheet of the
// workbook's NPOI workbook.
using System;
using System.Reflection;
using NPOI.SS.UserModel;

namespace Microsoft.Office.Interop.Excel
{
    public class _Worksheet
    {
        internal readonly _Workbook mParent;
        internal readonly int mIndex;

        internal _Worksheet(_Workbook pParent, int pIndex)
        {
            mParent = pParent;
            mIndex = pIndex;
        }

        // Looked up on each use, since saving in the other file format replaces the NPOI workbook.
        internal ISheet mSheet => mParent.mBook.GetSheetAt(mIndex);

        /// <summary>Range["A1"], Range["A1:C3"] or Range["A1", "C3"]: the block of cells between the addresses.</summary>
        public RangeIndexer Range => new RangeIndexer(this);

        public XlSheetVisibility Visible
        {
            get
            {
                if (mParent.mBook.IsSheetVeryHidden(mIndex)) return XlSheetVisibility.xlSheetVeryHidden;
                if (mParent.mBook.IsSheetHidden(mIndex)) return XlSheetVisibility.xlSheetHidden;
                return XlSheetVisibility.xlSheetVisible;
            }
        }

        /// <summary>Saves the whole workbook under Filename; the format follows its extension, the other arguments are Excel's options.</summary>
        public void SaveAs(string Filename, object FileFormat = null, object Password = null, object WriteResPassword = null,
            object ReadOnlyRecommended = null, object CreateBackup = null, object AddToMru = null,
            object TextCodepage = null, object TextVisualLayout = null, object Local = null)
        {
            mParent.saveAs(Filename);
        }
    }

    public class Worksheet : _Worksheet
    {
        internal Worksheet(_Workbook pParent, int pIndex) : base(pParent, pIndex)
        {
        }
    }

    /// <summary>The indexed property Worksheet.Range, as C# writes it (sheet.Range["A1", "C3"]) and Visual Basic (sheet.Range("A1", Missing)).</summary>
    public sealed class RangeIndexer
    {
        private readonly _Worksheet _Sheet;

        internal RangeIndexer(_Worksheet pSheet)
        {
            _Sheet = pSheet;
        }

        public Range this[object Cell1, object Cell2 = null]
        {
            get
            {
                int[] vBox = bounds(Cell1);
                if (Cell2 != null && !(Cell2 is Missing))
                {
                    int[] vOther = bounds(Cell2);
                    vBox = new[] { Math.Min(vBox[0], vOther[0]), Math.Min(vBox[1], vOther[1]), Math.Max(vBox[2], vOther[2]), Math.Max(vBox[3], vOther[3]) };
                }
                return new Range(_Sheet, vBox[0], vBox[1], vBox[2], vBox[3]);
            }
        }

        /// <summary>First row, first column, last row, last column (from 1) of a Range or of an address such as "B12" or "$A$1:C3".</summary>
        private static int[] bounds(object pCell)
        {
            if (pCell is Range vRange)
                return new[] { vRange.mRow1, vRange.mCol1, vRange.mRow2, vRange.mCol2 };
            string[] vParts = Convert.ToString(pCell).Replace("$", "").Trim().ToUpperInvariant().Split(':');
            int[] vFirst = cell(vParts[0], pCell);
            int[] vLast = vParts.Length > 1 ? cell(vParts[1], pCell) : vFirst;
            return new[] { Math.Min(vFirst[0], vLast[0]), Math.Min(vFirst[1], vLast[1]), Math.Max(vFirst[0], vLast[0]), Math.Max(vFirst[1], vLast[1]) };
        }

        private static int[] cell(string pAddress, object pCell)
        {
            int vColumn = 0, i = 0;
            while (i < pAddress.Length && pAddress[i] >= 'A' && pAddress[i] <= 'Z')
                vColumn = vColumn * 26 + (pAddress[i++] - 'A' + 1);
            if (vColumn == 0 || i == pAddress.Length || !int.TryParse(pAddress.Substring(i), out int vRow) || vRow < 1)
                throw new ArgumentException("Not a cell address: " + pCell);
            return new[] { vRow, vColumn };
        }
    }
}
